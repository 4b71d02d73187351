' Runs preprocessing passes over a Word document, all sharing state through `WFS`. They use
' `WFS.mController` for status text, percentage progress, result rows (`排版ListView`) and the
' `Running` flag. The main routine walks the fields of the stored selection range and hands each
' recognised field type to `域转化子函数` together with its matching `WFS.C_预处理` switch and a row
' colour. A backup routine instead logs every field in the live Word selection and unlinks it. A
' third routine steps through the document page by page and logs pages whose height does not
' exceed their width. Every routine checks `Running` before each unit of work; when it is false,
' the routine calls `Completed(True)` and returns at once, so later items are left untouched.
Imports Microsoft.Office.Interop

Partial Public Class Getready

#Region "预处理"
    ''' <summary>
    ''' 预处理
    ''' </summary>
    Private Sub GetReady_预处理_转化域()
        ' Outer handler for anything outside the per-field Try, such as reading the range or
        ' writing the summary row: it logs one warning row and shows a message box, and no further
        ' fields are processed.
        Try

            ' The fields come from the range kept in `WFS.C_选择区域`, not from the live Word
            ' selection. Their count is read once and used as the progress denominator. With zero
            ' fields the loop body never runs, so the division `i / cnt` is never reached.
            Dim Fs As Word.Fields = WFS.C_选择区域.Rng_选择范围.Fields() '当前选择所有域
            Dim cnt As Integer = Fs.Count '        记录总数
            ' Holds the enum name of the current field's `Type`, recomputed for every field and
            ' passed to the helper as its label.
            Dim typeF As String
            ' Collects the names of the switches that are False, each followed by "|". For
            ' example, if only `域_Formula` and `域_TOC` are False, it ends as "域_Formula|域_TOC|".
            ' If every switch is True, it stays empty.
            Dim txt18 As String = String.Empty

            ' One-based position of the current field, raised before the progress update. With
            ' `cnt` = 8 the second field gives CInt(2 / 8 * 100) = 25 percent.
            Dim i As Integer = 0

            WFS.mController.Display("转化域,共{" & CStr(cnt) & "}...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")


            ' The first switch uses plain assignment, which works only because `txt18` is still
            ' empty here; any switch placed before it must append with &= instead.
            If WFS.C_预处理.域_FileSize = False Then txt18 = "域_FileSize|"
            If WFS.C_预处理.域_FootnoteRef = False Then txt18 &= "域_FootnoteRef|"
            If WFS.C_预处理.域_FormDropDown = False Then txt18 &= "域_FormDropDown|"
            If WFS.C_预处理.域_Formula = False Then txt18 &= "域_Formula|"
            If WFS.C_预处理.域_GoToButton = False Then txt18 &= "域_GoToButton|"
            If WFS.C_预处理.域_Hyperlink = False Then txt18 &= "域_Hyperlink|"
            If WFS.C_预处理.域_Import = False Then txt18 &= "域_Import|"
            If WFS.C_预处理.域_IncludePicture = False Then txt18 &= "域_IncludePicture|"
            If WFS.C_预处理.域_Index = False Then txt18 &= "域_Index|"
            If WFS.C_预处理.域_Info = False Then txt18 &= "域_Info|"
            If WFS.C_预处理.域_LastSavedBy = False Then txt18 &= "域_LastSavedBy|"
            If WFS.C_预处理.域_ListNum = False Then txt18 &= "域_ListNum|"
            If WFS.C_预处理.域_MacroButton = False Then txt18 &= "域_MacroButton|"
            If WFS.C_预处理.域_MergeField = False Then txt18 &= "域_MergeField|"
            If WFS.C_预处理.域_MergeRec = False Then txt18 &= "域_MergeRec|"
            If WFS.C_预处理.域_MergeSeq = False Then txt18 &= "域_MergeSeq|"
            If WFS.C_预处理.域_Next = False Then txt18 &= "域_Next|"
            If WFS.C_预处理.域_NextIf = False Then txt18 &= "域_NextIf|"
            If WFS.C_预处理.域_NoteRef = False Then txt18 &= "域_NoteRef|"
            If WFS.C_预处理.域_NumChars = False Then txt18 &= "域_NumChars|"
            If WFS.C_预处理.域_NumPages = False Then txt18 &= "域_NumPages|"
            If WFS.C_预处理.域_NumWords = False Then txt18 &= "域_NumWords|"
            If WFS.C_预处理.域_OCX = False Then txt18 &= "域_OCX|"
            If WFS.C_预处理.域_Page = False Then txt18 &= "域_Page|"
            If WFS.C_预处理.域_PageRef = False Then txt18 &= "域_PageRef|"
            If WFS.C_预处理.域_Print = False Then txt18 &= "域_Print|"
            If WFS.C_预处理.域_PrintDate = False Then txt18 &= "域_PrintDate|"
            If WFS.C_预处理.域_Private = False Then txt18 &= "域_Private|"
            If WFS.C_预处理.域_Quote = False Then txt18 &= "域_Quote|"
            If WFS.C_预处理.域_Ref = False Then txt18 &= "域_Ref|"
            If WFS.C_预处理.域_RefDoc = False Then txt18 &= "域_RefDoc|"
            If WFS.C_预处理.域_RevisionNum = False Then txt18 &= "域_RevisionNum|"
            If WFS.C_预处理.域_SaveDate = False Then txt18 &= "域_SaveDate|"
            If WFS.C_预处理.域_Section = False Then txt18 &= "域_Section|"
            If WFS.C_预处理.域_SectionPages = False Then txt18 &= "域_SectionPages|"
            If WFS.C_预处理.域_Sequence = False Then txt18 &= "域_Sequence|"
            If WFS.C_预处理.域_Set = False Then txt18 &= "域_Set|"
            If WFS.C_预处理.域_SkipIf = False Then txt18 &= "域_SkipIf|"
            If WFS.C_预处理.域_StyleRef = False Then txt18 &= "域_StyleRef|"
            If WFS.C_预处理.域_Subject = False Then txt18 &= "域_Subject|"
            If WFS.C_预处理.域_Subscriber = False Then txt18 &= "域_Subscriber|"
            If WFS.C_预处理.域_Symbol = False Then txt18 &= "域_Symbol|"
            If WFS.C_预处理.域_Template = False Then txt18 &= "域_Template|"
            If WFS.C_预处理.域_Time = False Then txt18 &= "域_Time|"
            If WFS.C_预处理.域_Title = False Then txt18 &= "域_Title|"
            If WFS.C_预处理.域_TOA = False Then txt18 &= "域_TOA|"
            If WFS.C_预处理.域_TOAEntry = False Then txt18 &= "域_TOAEntry|"
            If WFS.C_预处理.域_TOC = False Then txt18 &= "域_TOC|"
            If WFS.C_预处理.域_TOCEntry = False Then txt18 &= "域_TOCEntry|"
            If WFS.C_预处理.域_UserAddress = False Then txt18 &= "域_UserAddress|"
            If WFS.C_预处理.域_UserInitials = False Then txt18 &= "域_UserInitials|"
            If WFS.C_预处理.域_UserName = False Then txt18 &= "域_UserName|"

            ' A second block of switches continues the same list. The names appear in `txt18` in
            ' the order of these lines, not in enum order.
            If WFS.C_预处理.域_Addin = False Then txt18 &= "域_Addin|"
            If WFS.C_预处理.域_Advance = False Then txt18 &= "域_Advance|"
            If WFS.C_预处理.域_Ask = False Then txt18 &= "域_Ask|"
            If WFS.C_预处理.域_Author = False Then txt18 &= "域_Author|"
            If WFS.C_预处理.域_AutoNum = False Then txt18 &= "域_AutoNum|"
            If WFS.C_预处理.域_AutoNumLegal = False Then txt18 &= "域_AutoNumLegal|"
            If WFS.C_预处理.域_AutoNumOutline = False Then txt18 &= "域_AutoNumOutline|"
            If WFS.C_预处理.域_AutoText = False Then txt18 &= "域_AutoText|"
            If WFS.C_预处理.域_AutoTextList = False Then txt18 &= "域_AutoTextList|"
            If WFS.C_预处理.域_BarCode = False Then txt18 &= "域_BarCode|"
            If WFS.C_预处理.域_Comments = False Then txt18 &= "域_Comments|"
            If WFS.C_预处理.域_Compare = False Then txt18 &= "域_Compare|"
            If WFS.C_预处理.域_CreateDate = False Then txt18 &= "域_CreateDate|"
            If WFS.C_预处理.域_Data = False Then txt18 &= "域_Data|"
            If WFS.C_预处理.域_Database = False Then txt18 &= "域_Database|"
            If WFS.C_预处理.域_Date = False Then txt18 &= "域_Date|"
            If WFS.C_预处理.域_DDE = False Then txt18 &= "域_DDE|"
            If WFS.C_预处理.域_DDEAuto = False Then txt18 &= "域_DDEAuto|"
            If WFS.C_预处理.域_DocProperty = False Then txt18 &= "域_DocProperty|"
            If WFS.C_预处理.域_DocVariable = False Then txt18 &= "域_DocVariable|"
            If WFS.C_预处理.域_EditTime = False Then txt18 &= "域_EditTime|"
            If WFS.C_预处理.域_Embed = False Then txt18 &= "域_Embed|"
            If WFS.C_预处理.域_Empty = False Then txt18 &= "域_Empty|"
            If WFS.C_预处理.域_Expression = False Then txt18 &= "域_Expression|"
            If WFS.C_预处理.域_FileName = False Then txt18 &= "域_FileName|"
            If WFS.C_预处理.域_FillIn = False Then txt18 &= "域_FillIn|"
            If WFS.C_预处理.域_FormCheckBox = False Then txt18 &= "域_FormCheckBox|"
            If WFS.C_预处理.域_FormTextInput = False Then txt18 &= "域_FormTextInput|"
            If WFS.C_预处理.域_Glossary = False Then txt18 &= "域_Glossary|"
            If WFS.C_预处理.域_HTMLActiveX = False Then txt18 &= "域_HTMLActiveX|"
            If WFS.C_预处理.域_If = False Then txt18 &= "域_If|"
            If WFS.C_预处理.域_Include = False Then txt18 &= "域_Include|"
            If WFS.C_预处理.域_IncludeText = False Then txt18 &= "域_IncludeText|"
            If WFS.C_预处理.域_IndexEntry = False Then txt18 &= "域_IndexEntry|"
            If WFS.C_预处理.域_KeyWord = False Then txt18 &= "域_KeyWord|"
            If WFS.C_预处理.域_Link = False Then txt18 &= "域_Link|" '未测试

            ' Writes one summary row listing the switches collected above under "已关闭". It is
            ' written before any field is visited, so it is present even if the run is stopped on
            ' the first field.
            WFS.mController.排版ListView(WFS.Cout_PB, _
                                "域转文本", _
                                 "", _
                                "无需修改，默认关闭目录，公式...等转化", _
                               "已关闭：" & txt18, _
                                "", _
                                6, _
                                WFS.Col_默认颜色)

            ' Each field runs in its own Try with an empty Catch: an error on one field is dropped
            ' without a row or message, and the loop moves on to the next field.
            For Each Fd As Word.Field In Fs
                Try

                    i += 1
                    ' The type name is read before the field is selected, so it reflects the field
                    ' as enumerated.
                    typeF = Fd.Type.ToString

                    ' Moving the Word selection onto the field matters later. The hyperlink branch
                    ' reads `Selection.Paragraphs(1)` to find the field's paragraph, and the outer
                    ' error row reads the page number from the selection.
                    Fd.Select()

                    ' `Running` is checked per field, so a stop takes effect between fields.
                    ' `Completed(True)` is called and the Sub returns, leaving the remaining
                    ' fields as they are.
                    If WFS.mController.Running Then

                        ' Progress is reported before the field is handled, so the last field
                        ' reports 100 before its own work is done.
                        WFS.mController.SetPercent(CInt((i / cnt) * 100))
                        ' Each recognised type is paired with its own switch. Formula, GoToButton,
                        ' PageRef and TOC pass `Col_未处理颜色`, Embed passes `Col_警告颜色`, and all
                        ' others pass `Col_默认颜色`. A type with no Case here gets no helper call at
                        ' all.
                        Select Case Fd.Type

                            Case Word.WdFieldType.wdFieldFileSize
                                域转化子函数(WFS.C_预处理.域_FileSize, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFootnoteRef
                                域转化子函数(WFS.C_预处理.域_FootnoteRef, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFormDropDown
                                域转化子函数(WFS.C_预处理.域_FormDropDown, Fd, typeF, WFS.Col_默认颜色)

                            ' Formula fields are passed with the "未处理" colour instead of the
                            ' default one.
                            Case Word.WdFieldType.wdFieldFormula
                                域转化子函数(WFS.C_预处理.域_Formula, Fd, typeF, WFS.Col_未处理颜色)

                            Case Word.WdFieldType.wdFieldGoToButton
                                域转化子函数(WFS.C_预处理.域_GoToButton, Fd, typeF, WFS.Col_未处理颜色)

                            ' The field code is upper-cased before searching, so "toc" and "TOC"
                            ' both match. `InStr` returns 0 when the text is absent, so only
                            ' hyperlinks whose code mentions TOC reach the extra checks.
                            Case Word.WdFieldType.wdFieldHyperlink
                                '目录域，代码包含“TOC”
                                If InStr(UCase(Fd.Code.Text), "TOC") = 0 Then
                                    域转化子函数(WFS.C_预处理.域_Hyperlink, Fd, typeF, WFS.Col_默认颜色)
                                Else
                                    ' When the TOC switch is True, a TOC-related hyperlink is
                                    ' passed on with the Hyperlink switch without any structural
                                    ' check.
                                    If WFS.C_预处理.域_TOC Then
                                        域转化子函数(WFS.C_预处理.域_Hyperlink, Fd, typeF, WFS.Col_默认颜色)
                                    Else
                                        '根据目录的结构特征，进行进一步判断
                                        Dim oRng As Word.Range = WFS.oWORD.Selection.Paragraphs(1).Range

                                        ' The paragraph is the one holding the field, because the
                                        ' field was just selected. A paragraph with only this one
                                        ' field cannot be a line of a contents list with a page
                                        ' number, so it goes to the normal hyperlink path below.
                                        If oRng.Fields.Count > 1 Then
                                            ' Set to True when any field in the paragraph looks
                                            ' like a page reference.
                                            Dim flag As Boolean = False
                                            Dim F As Word.Field
                                            ' The loop also visits `Fd` itself. Any field whose
                                            ' upper-cased code contains "PAG" sets the flag, so
                                            ' PAGE and PAGEREF codes both count. For example, a
                                            ' paragraph holding a HYPERLINK field and a PAGEREF
                                            ' field sets the flag, and the hyperlink is skipped.
                                            For Each F In oRng.Fields
                                                If InStr(UCase(F.Code.Text), "PAG") > 0 Then
                                                    flag = True '第二个域含有PAG标识（页码），认为是目录
                                                    Exit For
                                                End If
                                            Next
                                            ' Only a paragraph with several fields but no page
                                            ' reference is passed on. When the flag is True, no
                                            ' helper call is made and the hyperlink stays as it
                                            ' is.
                                            If flag = False Then
                                                域转化子函数(WFS.C_预处理.域_Hyperlink, Fd, typeF, WFS.Col_默认颜色)
                                            End If

                                        Else
                                            域转化子函数(WFS.C_预处理.域_Hyperlink, Fd, typeF, WFS.Col_默认颜色)
                                        End If


                                    End If
                                End If
                            Case Word.WdFieldType.wdFieldImport
                                域转化子函数(WFS.C_预处理.域_Import, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldIncludePicture
                                域转化子函数(WFS.C_预处理.域_IncludePicture, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldIndex
                                域转化子函数(WFS.C_预处理.域_Index, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldInfo
                                域转化子函数(WFS.C_预处理.域_Info, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldLastSavedBy
                                域转化子函数(WFS.C_预处理.域_LastSavedBy, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldListNum
                                域转化子函数(WFS.C_预处理.域_ListNum, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldMacroButton
                                域转化子函数(WFS.C_预处理.域_MacroButton, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldMergeField
                                域转化子函数(WFS.C_预处理.域_MergeField, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldMergeRec
                                域转化子函数(WFS.C_预处理.域_MergeRec, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldMergeSeq
                                域转化子函数(WFS.C_预处理.域_MergeSeq, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNext
                                域转化子函数(WFS.C_预处理.域_Next, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNextIf
                                域转化子函数(WFS.C_预处理.域_NextIf, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNoteRef
                                域转化子函数(WFS.C_预处理.域_NoteRef, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNumChars
                                域转化子函数(WFS.C_预处理.域_NumChars, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNumPages
                                域转化子函数(WFS.C_预处理.域_NumPages, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldNumWords
                                域转化子函数(WFS.C_预处理.域_NumWords, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldOCX
                                域转化子函数(WFS.C_预处理.域_OCX, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldPage
                                域转化子函数(WFS.C_预处理.域_Page, Fd, typeF, WFS.Col_默认颜色)

                            ' PageRef fields use the "未处理" colour, like Formula and TOC.
                            Case Word.WdFieldType.wdFieldPageRef
                                域转化子函数(WFS.C_预处理.域_PageRef, Fd, typeF, WFS.Col_未处理颜色)

                            Case Word.WdFieldType.wdFieldPrint
                                域转化子函数(WFS.C_预处理.域_Print, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldPrintDate
                                域转化子函数(WFS.C_预处理.域_PrintDate, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldPrivate
                                域转化子函数(WFS.C_预处理.域_Private, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldQuote
                                域转化子函数(WFS.C_预处理.域_Quote, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldRef
                                域转化子函数(WFS.C_预处理.域_Ref, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldRefDoc
                                域转化子函数(WFS.C_预处理.域_RefDoc, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldRevisionNum
                                域转化子函数(WFS.C_预处理.域_RevisionNum, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSaveDate
                                域转化子函数(WFS.C_预处理.域_SaveDate, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSection
                                域转化子函数(WFS.C_预处理.域_Section, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSectionPages
                                域转化子函数(WFS.C_预处理.域_SectionPages, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSequence
                                域转化子函数(WFS.C_预处理.域_Sequence, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSet
                                域转化子函数(WFS.C_预处理.域_Set, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSkipIf
                                域转化子函数(WFS.C_预处理.域_SkipIf, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldStyleRef
                                域转化子函数(WFS.C_预处理.域_StyleRef, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSubject
                                域转化子函数(WFS.C_预处理.域_Subject, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSubscriber
                                域转化子函数(WFS.C_预处理.域_Subscriber, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldSymbol
                                域转化子函数(WFS.C_预处理.域_Symbol, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldTemplate
                                域转化子函数(WFS.C_预处理.域_Template, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldTime
                                域转化子函数(WFS.C_预处理.域_Time, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldTitle
                                域转化子函数(WFS.C_预处理.域_Title, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldTOA
                                域转化子函数(WFS.C_预处理.域_TOA, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldTOAEntry
                                域转化子函数(WFS.C_预处理.域_TOAEntry, Fd, typeF, WFS.Col_默认颜色)

                            ' TOC fields get their own switch and the "未处理" colour. The same
                            ' `域_TOC` switch also decides the TOC-related hyperlink case above.
                            Case Word.WdFieldType.wdFieldTOC
                                域转化子函数(WFS.C_预处理.域_TOC, Fd, typeF, WFS.Col_未处理颜色)

                            Case Word.WdFieldType.wdFieldTOCEntry
                                域转化子函数(WFS.C_预处理.域_TOCEntry, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldUserAddress
                                域转化子函数(WFS.C_预处理.域_UserAddress, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldUserInitials
                                域转化子函数(WFS.C_预处理.域_UserInitials, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldUserName
                                域转化子函数(WFS.C_预处理.域_UserName, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAddin
                                域转化子函数(WFS.C_预处理.域_Addin, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAdvance
                                域转化子函数(WFS.C_预处理.域_Advance, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAsk
                                域转化子函数(WFS.C_预处理.域_Ask, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAuthor
                                域转化子函数(WFS.C_预处理.域_Author, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAutoNum
                                域转化子函数(WFS.C_预处理.域_AutoNum, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAutoNumLegal
                                域转化子函数(WFS.C_预处理.域_AutoNumLegal, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAutoNumOutline
                                域转化子函数(WFS.C_预处理.域_AutoNumOutline, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAutoText
                                域转化子函数(WFS.C_预处理.域_AutoText, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldAutoTextList
                                域转化子函数(WFS.C_预处理.域_AutoTextList, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldBarCode
                                域转化子函数(WFS.C_预处理.域_BarCode, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldComments
                                域转化子函数(WFS.C_预处理.域_Comments, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldCompare
                                域转化子函数(WFS.C_预处理.域_Compare, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldCreateDate
                                域转化子函数(WFS.C_预处理.域_CreateDate, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldData
                                域转化子函数(WFS.C_预处理.域_Data, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDatabase
                                域转化子函数(WFS.C_预处理.域_Database, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDate
                                域转化子函数(WFS.C_预处理.域_Date, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDDE
                                域转化子函数(WFS.C_预处理.域_DDE, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDDEAuto
                                域转化子函数(WFS.C_预处理.域_DDEAuto, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDocProperty
                                域转化子函数(WFS.C_预处理.域_DocProperty, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldDocVariable
                                域转化子函数(WFS.C_预处理.域_DocVariable, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldEditTime
                                域转化子函数(WFS.C_预处理.域_EditTime, Fd, typeF, WFS.Col_默认颜色)

                            ' Embed is the only type passed with the warning colour.
                            Case Word.WdFieldType.wdFieldEmbed
                                域转化子函数(WFS.C_预处理.域_Embed, Fd, typeF, WFS.Col_警告颜色)

                            Case Word.WdFieldType.wdFieldEmpty
                                域转化子函数(WFS.C_预处理.域_Empty, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldExpression
                                域转化子函数(WFS.C_预处理.域_Expression, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFileName
                                域转化子函数(WFS.C_预处理.域_FileName, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFillIn
                                域转化子函数(WFS.C_预处理.域_FillIn, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFormCheckBox
                                域转化子函数(WFS.C_预处理.域_FormCheckBox, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldFormTextInput
                                域转化子函数(WFS.C_预处理.域_FormTextInput, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldGlossary
                                域转化子函数(WFS.C_预处理.域_Glossary, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldHTMLActiveX
                                域转化子函数(WFS.C_预处理.域_HTMLActiveX, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldIf
                                域转化子函数(WFS.C_预处理.域_If, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldInclude
                                域转化子函数(WFS.C_预处理.域_Include, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldIncludeText
                                域转化子函数(WFS.C_预处理.域_IncludeText, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldIndexEntry
                                域转化子函数(WFS.C_预处理.域_IndexEntry, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldKeyWord
                                域转化子函数(WFS.C_预处理.域_KeyWord, Fd, typeF, WFS.Col_默认颜色)

                            Case Word.WdFieldType.wdFieldLink
                                域转化子函数(WFS.C_预处理.域_Link, Fd, typeF, WFS.Col_默认颜色)

                        End Select
                    Else
                        ' Stopping here returns straight out of the Sub through both Try blocks,
                        ' so the outer Catch and its message box are not reached.
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                Catch
                End Try
            Next Fd

        Catch ex As Exception
            ' The page number comes from wherever the selection currently is. After some fields
            ' have been processed, that is the last selected field; if the failure came before the
            ' loop, it is the original selection.
            WFS.mController.排版ListView(WFS.Cout_PB, _
                                "未知错误，请重启Word", _
                                  WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, _
                                  "未知错误，发生在域转化过程中", _
                                    ex.Message & "", _
                                   "", _
                                    1, _
                                   WFS.Col_警告颜色)

            ' `SystemModal` keeps the message above other windows, including Word, until it is
            ' dismissed.
            MsgBox(ex.Message & vbLf & "，转化域错误，请重新进行转化！", MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, )

        End Try

    End Sub

    ''' <summary>
    ''' Alternative routine that removes every field in the live Word selection instead of going
    ''' through the per-type switches. Each field is logged with its type, code and current result,
    ''' and then unlinked.
    ''' </summary>
    Private Sub BAK清除选定范围内的域()

        Try

            ' The count is taken from the current Word selection, not from the stored range used
            ' by the main routine.
            Dim cnt As Integer = WFS.oWORD.Selection.Fields.Count
            Dim typeF As String
            Dim i As Integer = 0
            WFS.mController.Display("转化选定范围内的域,共{" & CStr(cnt) & "}...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")

            ' This loop never selects the individual field, so the selection, and with it the
            ' range being enumerated, stays where the caller left it.
            For Each FD As Word.Field In WFS.oWORD.Selection.Fields
                i += 1
                typeF = FD.Type.ToString
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(CInt((i / cnt) * 100))
                    ' The page number and paragraph text in this row describe the selection as a
                    ' whole, not the current field. Only the type, code and result text are per
                    ' field.
                    WFS.mController.排版ListView(WFS.Cout_PB, _
                                        "转化选定范围内的域", _
                                          WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, _
                                          WFS.oWORD.Selection.Paragraphs(1).Range.Text, _
                                            "类型{" & typeF & "};代码{" & FD.Code.Text & "};文本{" & FD.Result.Text & "}", _
                                           "", _
                                            111, _
                                           WFS.Col_警告颜色)

                    ' Unlinking comes after the row is written, because once the field is replaced
                    ' by its result text its code can no longer be read.
                    FD.Unlink()
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
            Next FD
        Catch ex As Exception
            ' Any failure, including one raised by `Unlink`, ends the whole loop with a single
            ' message box; fields after it are not processed.
            MsgBox(ex.Message & vbLf & "，清除选定范围域错误！", _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, )

        End Try
    End Sub

    ''' <summary>
    ''' Scans from the span of `WFS.W0` page by page using Word's browser and logs a warning row for
    ''' every page whose height is not greater than its width.
    ''' </summary>
    Private Sub GetReady_预处理_查找横向版式()
        Try
            ' The selected span sets both the starting position and the end limit `cur_end` for
            ' the scan.
            WFS.W0.Select()

            ' `start` is the selection end before each move, and `over` is the selection end after
            ' it. Comparing the two shows whether a move happened.
            Dim start As Integer = 0
            Dim over As Integer = 0
            Dim cur_end As Integer = 0

            start = WFS.oWORD.Selection.Start
            ' `over` starts equal to `start`, so the loop is entered whenever the span is not
            ' empty; an empty span skips the loop.
            over = start
            cur_end = WFS.oWORD.Selection.End
            WFS.mController.Display("查找横向版式...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            With WFS.oWORD.Selection
                ' Collapsing to the start puts the insertion point on the first page of the span,
                ' so that page is checked before any browsing.
                .Collapse(Word.WdCollapseDirection.wdCollapseStart)

                ' The loop runs while the last reached position is still before the end of the
                ' original span.
                Do While over < cur_end
                    If WFS.mController.Running Then
                        ' Progress is the current page over the document's total page count. For
                        ' example, page 3 of 12 gives CInt(3 / 12 * 100) = 25. Because the total
                        ' counts the whole document, a span that stops early never reaches 100.
                        WFS.mController.SetPercent(CInt((CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument))) * 100))
                        WFS.mController.Display("查找横向版式...")
                        ' Height less than or equal to width counts as landscape, so a square page
                        ' is logged as well. The `PageSetup` read is that of the current selection
                        ' position.
                        If .PageSetup.PageHeight <= .PageSetup.PageWidth Then
                            WFS.mController.排版ListView(WFS.Cout_PB, _
                                                "横向版式", _
                                                  .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, _
                                                  .Paragraphs(1).Range.Text, _
                                                  "", _
                                                   "", _
                                                    111, _
                                                   WFS.Col_警告颜色)
                        End If
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If

                    ' The target is set on every pass so that `Browser.Next` always moves by whole
                    ' pages, whatever target Word had before.
                    WFS.oWORD.Browser.Target = Word.WdBrowseTarget.wdBrowsePage
                    WFS.oWORD.Browser.Next()
                    ' After the move, `over` becomes the new selection end, which is then compared
                    ' against both `start` and `cur_end`.
                    over = .End
                    ' If the move did not advance the selection, as happens when `Next` cannot go
                    ' past the last page, `over` is forced to `cur_end`. Without this the loop
                    ' would never end.
                    If start = over Then
                        over = cur_end
                    End If
                    ' Records the new position so that the next pass can tell whether that move
                    ' advanced.
                    start = .End


                Loop
            End With
        Catch ex As Exception
            ' A failure on any page ends the scan with one message box. Rows already written for
            ' earlier pages remain.
            MsgBox(ex.Message & vbLf & "，查找横向版式错误！", MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, )


        End Try
    End Sub

#End Region

End Class
