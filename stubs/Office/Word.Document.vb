' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): Application, Documents, Document and the window objects.
' `CreateObject("Word.Application")` or `New Application` opens the files named in OFFICE_STANDIN_WORD_FILES; documents
' are read and written in the stand-in's text format and dumped when the application quits or the process ends
' (stubs/README.md, "Office").
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    <ComVisible(True), ProgId("Word.Application")>
    Partial Public Class Application
        Friend ReadOnly DocumentList As New List(Of Document)
        Friend mActive As Document
        Friend Clipboard As Range
        Private Shared ReadOnly Running As New List(Of Application)

        Public Sub New()
            SyncLock Running
                If Running.Count = 0 Then AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf WriteAllOnExit
                Running.Add(Me)
            End SyncLock
            Dim files = Environment.GetEnvironmentVariable("OFFICE_STANDIN_WORD_FILES")
            If Not String.IsNullOrEmpty(files) Then
                For Each f In files.Split({Path.PathSeparator}, StringSplitOptions.RemoveEmptyEntries)
                    Documents.Open(f)
                Next
            End If
        End Sub

        ''' <summary>The Word started last that has not quit; a new one when none runs.</summary>
        Friend Shared Function Current() As Application
            SyncLock Running
                If Running.Count > 0 Then Return Running.Last()
            End SyncLock
            Return New Application()
        End Function

        Private Shared Sub WriteAllOnExit(sender As Object, e As EventArgs)
            For Each app In Running.ToArray()
                For Each d In app.DocumentList.ToArray()
                    Try
                        DocumentFile.Dump(d)
                    Catch ex As Exception
                    End Try
                Next
            Next
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return "Microsoft Word"
            End Get
        End Property

        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property Build As String
            Get
                Return "16.0"
            End Get
        End Property

        Public Property Visible As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As WdAlertLevel = WdAlertLevel.wdAlertsAll
        Public Property WindowState As WdWindowState = WdWindowState.wdWindowStateNormal
        Public Property UserName As String = Environment.UserName
        Public Property Caption As String = "Word"
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property Dialogs As New Dialogs

        Public ReadOnly Property Documents As Documents
            Get
                Return New Documents(Me)
            End Get
        End Property

        ''' <summary>The active document; with none open Word raises an error, and so does this.</summary>
        Public ReadOnly Property ActiveDocument As Document
            Get
                If mActive Is Nothing OrElse Not DocumentList.Contains(mActive) Then mActive = DocumentList.LastOrDefault()
                If mActive Is Nothing Then Throw New COMException("This command is not available because no document is open.", &H800A1098)
                Return mActive
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return ActiveDocument.ActiveWindow
            End Get
        End Property

        Public ReadOnly Property Browser As Browser
            Get
                Return New Browser(Me)
            End Get
        End Property

        Public Function CentimetersToPoints(Centimeters As Single) As Single
            Return CSng(Centimeters * 72.0 / 2.54)
        End Function

        Public Function PointsToCentimeters(Points As Single) As Single
            Return CSng(Points * 2.54 / 72.0)
        End Function

        Public Function MillimetersToPoints(Millimeters As Single) As Single
            Return CSng(Millimeters * 72.0 / 25.4)
        End Function

        Public Function InchesToPoints(Inches As Single) As Single
            Return Inches * 72.0F
        End Function

        Public Function PointsToInches(Points As Single) As Single
            Return Points / 72.0F
        End Function

        Public Function LinesToPoints(Lines As Single) As Single
            Return Lines * 12.0F
        End Function

        Public Sub ScreenRefresh()
        End Sub

        Public Sub Activate()
        End Sub

        ''' <summary>Closes every document (saving them when asked) after writing each one's dump.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
            For Each d In DocumentList.ToArray()
                d.Close(SaveChanges)
            Next
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
        End Sub
    End Class

    Partial Public Class Documents
        Inherits WordList(Of Document)
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            MyBase.New(app.DocumentList)
            Me.App = app
        End Sub

        Default Public Overrides ReadOnly Property Item(Index As Object) As Document
            Get
                If TypeOf Index Is String Then Return Items.First(Function(d) d.Name = CStr(Index) OrElse d.FullName = CStr(Index))
                Return MyBase.Item(Index)
            End Get
        End Property

        Public Function Add(Optional Template As Object = Nothing, Optional NewTemplate As Object = Nothing, Optional DocumentType As Object = Nothing, Optional Visible As Object = Nothing) As Document
            Dim d As New Document(App) With {.Name = "文档" & (App.DocumentList.Count + 1)}
            If Template IsNot Nothing AndAlso File.Exists(CStr(Template)) Then DocumentFile.Load(d, CStr(Template))
            App.DocumentList.Add(d)
            App.mActive = d
            d.Saved = True
            Return d
        End Function

        ''' <summary>Opens a file in the stand-in's text format (an open document of that path is returned as it is).</summary>
        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional AddToRecentFiles As Object = Nothing,
                             Optional PasswordDocument As Object = Nothing, Optional PasswordTemplate As Object = Nothing, Optional Revert As Object = Nothing,
                             Optional WritePasswordDocument As Object = Nothing, Optional WritePasswordTemplate As Object = Nothing, Optional Format As Object = Nothing,
                             Optional Encoding As Object = Nothing, Optional Visible As Object = Nothing) As Document
            Dim full = Path.GetFullPath(CStr(FileName))
            Dim open1 = App.DocumentList.FirstOrDefault(Function(x) x.FullName = full)
            If open1 IsNot Nothing Then Return open1
            If Not File.Exists(full) Then Throw New COMException("The file could not be found: " & full, &H800A1436)
            Dim d As New Document(App)
            d.SetPath(full)
            DocumentFile.Load(d, full)
            d.ReadOnly = CBool(If([ReadOnly], False))
            App.DocumentList.Add(d)
            App.mActive = d
            d.Saved = True
            Return d
        End Function

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
            For Each d In App.DocumentList.ToArray() : d.Close(SaveChanges) : Next
        End Sub

        Public Sub Save(Optional NoPrompt As Object = Nothing, Optional OriginalFormat As Object = Nothing)
            For Each d In App.DocumentList.ToArray() : d.Save() : Next
        End Sub
    End Class

    Partial Public Class Document
        Friend ReadOnly Main As Story
        Friend ReadOnly mApplication As Application
        Friend ReadOnly LastSection As New Section
        Friend ReadOnly ShapeList As New List(Of Shape)
        Friend ReadOnly BookmarkList As New List(Of Bookmark)
        Friend ReadOnly CommentList As New List(Of Comment)
        Friend ReadOnly RevisionList As New List(Of Revision)
        Friend ReadOnly HyperlinkList As New List(Of Hyperlink)
        Friend ReadOnly FrameList As New List(Of Frame)
        Friend ReadOnly FootnoteList As New List(Of Footnote)
        Friend ReadOnly EndnoteList As New List(Of Endnote)
        Private ReadOnly StyleList As Styles
        Private mSelection As Selection
        Private mWindow As Window

        Friend Sub New(app As Application)
            mApplication = app
            LastSection.Document = Me
            Main = New Story(Me, WdStoryType.wdMainTextStory)
            StyleList = New Styles(Me)
        End Sub

        Public Property Name As String = ""
        Public Property FullName As String = ""
        Public Property Path As String = ""
        Public Property Saved As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property TrackRevisions As Boolean
        Public Property ShowRevisions As Boolean = True
        Public Property ProtectionType As WdProtectionType = WdProtectionType.wdNoProtection

        Friend Sub SetPath(full As String)
            FullName = full
            Name = IO.Path.GetFileName(full)
            Path = IO.Path.GetDirectoryName(full)
        End Sub

        Friend Sub Touch()
            Saved = False
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return mApplication
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Main, 0, Main.Length)
            End Get
        End Property

        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Return New Range(Main, If(Start Is Nothing, 0, CInt(Start)), If([End] Is Nothing, Main.Length, CInt([End])))
        End Function

        Friend ReadOnly Property Selection As Selection
            Get
                If mSelection Is Nothing Then mSelection = New Selection(Main, 0, 0)
                Return mSelection
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                If mWindow Is Nothing Then mWindow = New Window(Me)
                Return mWindow
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return Content.Paragraphs
            End Get
        End Property
        Public ReadOnly Property Characters As Characters
            Get
                Return Content.Characters
            End Get
        End Property
        Public ReadOnly Property Words As Words
            Get
                Return Content.Words
            End Get
        End Property
        Public ReadOnly Property Sentences As Sentences
            Get
                Return Content.Sentences
            End Get
        End Property
        Public ReadOnly Property Tables As Tables
            Get
                Return Content.Tables
            End Get
        End Property
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return Content.InlineShapes
            End Get
        End Property
        Public ReadOnly Property Fields As Fields
            Get
                Return Content.Fields
            End Get
        End Property
        Public ReadOnly Property Sections As Sections
            Get
                Return New Sections(Me, SectionList())
            End Get
        End Property
        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property
        Public ReadOnly Property Styles As Styles
            Get
                Return StyleList
            End Get
        End Property
        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return New Bookmarks(Me, BookmarkList)
            End Get
        End Property
        Public ReadOnly Property Comments As Comments
            Get
                Return New Comments(Me, CommentList)
            End Get
        End Property
        Public ReadOnly Property Revisions As Revisions
            Get
                Return New Revisions(Me, RevisionList)
            End Get
        End Property
        Public ReadOnly Property Hyperlinks As Hyperlinks
            Get
                Return New Hyperlinks(Me, HyperlinkList)
            End Get
        End Property
        Public ReadOnly Property Frames As Frames
            Get
                Return New Frames(Me, FrameList)
            End Get
        End Property
        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return New Footnotes(Me, FootnoteList)
            End Get
        End Property
        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return New Endnotes(Me, EndnoteList)
            End Get
        End Property
        Public ReadOnly Property ListParagraphs As ListParagraphs
            Get
                Return Content.ListParagraphs
            End Get
        End Property

        ''' <summary>The page settings of every section (set on all, read from the first).</summary>
        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(SectionList())
            End Get
        End Property

        Friend Function Anchor(Of T As Anchored)(list As List(Of T), item As T, r As Range) As T
            item.Document = Me
            item.mRange = New Range(r.mStory, r.mStart, r.mEnd)
            list.Add(item)
            Touch()
            Return item
        End Function

        ''' <summary>The sections in order, each with its span set: one per section break (chr 12 carrying a Section), then the last.</summary>
        Friend Function SectionList() As List(Of Section)
            Dim result As New List(Of Section), start = 0
            For i = 0 To Main.Length - 1
                Dim s = TryCast(Main.Chars(i).Tag, Section)
                If s IsNot Nothing Then
                    s.Document = Me : s.mStart = start : s.mEnd = i + 1
                    result.Add(s) : start = i + 1
                End If
            Next
            LastSection.mStart = start : LastSection.mEnd = Main.Length
            result.Add(LastSection)
            Return result
        End Function

        Friend Function SectionAt(story As Story, pos As Integer) As Section
            If story IsNot Main Then Return LastSection
            Return SectionList().First(Function(s) pos < s.mEnd OrElse s Is LastSection)
        End Function

        Friend Function TablesIn(story As Story) As List(Of Table)
            Return story.Chars.Where(Function(c) c.Cell IsNot Nothing).Select(Function(c) c.Cell.Table).Distinct().ToList()
        End Function

        ''' <summary>The fields of a story in order of their start, with their spans set (chr 19 / 20 / 21, nesting allowed).</summary>
        Friend Function FieldsIn(story As Story) As List(Of Field)
            Dim result As New List(Of Field), open As New Stack(Of Field)
            For i = 0 To story.Length - 1
                Select Case story.Text(i)
                    Case ChrW(19)
                        Dim f = TryCast(story.Chars(i).Tag, Field)
                        If f Is Nothing Then
                            f = New Field With {.Type = WdFieldType.wdFieldEmpty}
                            story.Chars(i).Tag = f
                        End If
                        f.Story = story : f.mStart = i : f.mSeparator = 0
                        open.Push(f) : result.Add(f)
                    Case ChrW(20)
                        If open.Count > 0 Then open.Peek().mSeparator = i
                    Case ChrW(21)
                        If open.Count > 0 Then open.Pop().mEnd = i + 1
                End Select
            Next
            For Each f In open : f.mEnd = story.Length : Next
            Return result
        End Function

        Public Sub [Select]()
            Selection.MoveTo(Main, 0, Main.Length)
        End Sub

        Public Sub Activate()
            mApplication.mActive = Me
        End Sub

        Public Sub UndoClear()
        End Sub

        ''' <summary>There is no undo history here: nothing is undone.</summary>
        Public Function Undo(Optional Times As Object = Nothing) As Boolean
            Return False
        End Function

        Public Function ComputeStatistics(Statistic As WdStatistic, Optional IncludeFootnotesAndEndnotes As Object = Nothing) As Integer
            Return Content.ComputeStatistics(Statistic)
        End Function

        Public Sub Protect(Type As WdProtectionType, Optional NoReset As Object = Nothing, Optional Password As Object = Nothing)
            ProtectionType = Type
        End Sub

        Public Sub Unprotect(Optional Password As Object = Nothing)
            ProtectionType = WdProtectionType.wdNoProtection
        End Sub

        ''' <summary>Writes the document to its file and its dump; a new document without a file is only dumped.</summary>
        Public Sub Save()
            If FullName <> "" Then DocumentFile.Save(Me, FullName)
            DocumentFile.Dump(Me)
            Saved = True
        End Sub

        Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing, Optional LockComments As Object = Nothing, Optional Password As Object = Nothing,
                          Optional AddToRecentFiles As Object = Nothing, Optional WritePassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional EmbedTrueTypeFonts As Object = Nothing, Optional SaveNativePictureFormat As Object = Nothing, Optional SaveFormsData As Object = Nothing,
                          Optional SaveAsAOCELetter As Object = Nothing, Optional Encoding As Object = Nothing)
            If FileName IsNot Nothing Then SetPath(IO.Path.GetFullPath(CStr(FileName)))
            Save()
        End Sub

        Public Sub SaveAs2(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing, Optional LockComments As Object = Nothing, Optional Password As Object = Nothing,
                           Optional AddToRecentFiles As Object = Nothing, Optional WritePassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                           Optional EmbedTrueTypeFonts As Object = Nothing, Optional SaveNativePictureFormat As Object = Nothing, Optional SaveFormsData As Object = Nothing,
                           Optional SaveAsAOCELetter As Object = Nothing, Optional Encoding As Object = Nothing)
            ' a PDF is an export, as in Word: the file is written and the document keeps its own file
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) = WdSaveFormat.wdFormatPDF Then ExportAsFixedFormat(CStr(FileName), WdExportFormat.wdExportFormatPDF) Else SaveAs(FileName, FileFormat)
        End Sub

        ''' <summary>Saves when asked (wdSaveChanges), dumps, and takes the document out of the application.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CInt(SaveChanges) = WdSaveOptions.wdSaveChanges Then Save() Else DocumentFile.Dump(Me)
            mApplication.DocumentList.Remove(Me)
            If mApplication.mActive Is Me Then mApplication.mActive = mApplication.DocumentList.LastOrDefault()
        End Sub
    End Class

    Partial Public Class Window
        Friend ReadOnly Document As Document

        Friend Sub New(document As Document)
            Me.Document = document
            View = New View(document)
        End Sub

        Public ReadOnly Property View As View
        Public Property WindowState As WdWindowState = WdWindowState.wdWindowStateMaximize
        Public Property Caption As String = ""
        Public Property VerticalPercentScrolled As Integer

        Public ReadOnly Property Selection As Selection
            Get
                Return Document.Selection
            End Get
        End Property

        Public ReadOnly Property ActivePane As Window
            Get
                Return Me
            End Get
        End Property

        Public Sub Activate()
            Document.Activate()
        End Sub

        Public Sub ScrollIntoView(obj As Object, Optional Start As Object = Nothing)
        End Sub
    End Class

    Public Enum WdSeekView
        wdSeekMainDocument = 0
        wdSeekPrimaryHeader = 1
        wdSeekFirstPageHeader = 2
        wdSeekEvenPagesHeader = 3
        wdSeekPrimaryFooter = 4
        wdSeekFirstPageFooter = 5
        wdSeekEvenPagesFooter = 6
        wdSeekFootnotes = 7
        wdSeekEndnotes = 8
        wdSeekCurrentPageHeader = 9
        wdSeekCurrentPageFooter = 10
    End Enum

    Partial Public Class View
        Private ReadOnly Document As Document
        Private mSeek As WdSeekView

        Friend Sub New(document As Document)
            Me.Document = document
        End Sub

        Public Property Type As WdViewType = WdViewType.wdPrintView
        Public Property ShowAll As Boolean
        Public Property ShowFieldCodes As Boolean
        Public Property ShowRevisionsAndComments As Boolean = True
        Public Property RevisionsView As WdRevisionsView = WdRevisionsView.wdRevisionsViewFinal
        Public Property ShowHiddenText As Boolean
        Public Property Zoom As Integer = 100

        ''' <summary>Moves the selection into a header or footer of the section it is in, or back to the main text.</summary>
        Public Property SeekView As WdSeekView
            Get
                Return mSeek
            End Get
            Set(v As WdSeekView)
                Dim sel = Document.Selection
                Dim section = Document.SectionAt(Document.Main, If(sel.mStory Is Document.Main, sel.mStart, 0))
                Dim target As Story = Document.Main
                Select Case v
                    Case WdSeekView.wdSeekPrimaryHeader, WdSeekView.wdSeekCurrentPageHeader : target = section.Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Story
                    Case WdSeekView.wdSeekFirstPageHeader : target = section.Headers(WdHeaderFooterIndex.wdHeaderFooterFirstPage).Story
                    Case WdSeekView.wdSeekEvenPagesHeader : target = section.Headers(WdHeaderFooterIndex.wdHeaderFooterEvenPages).Story
                    Case WdSeekView.wdSeekPrimaryFooter, WdSeekView.wdSeekCurrentPageFooter : target = section.Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Story
                    Case WdSeekView.wdSeekFirstPageFooter : target = section.Footers(WdHeaderFooterIndex.wdHeaderFooterFirstPage).Story
                    Case WdSeekView.wdSeekEvenPagesFooter : target = section.Footers(WdHeaderFooterIndex.wdHeaderFooterEvenPages).Story
                End Select
                sel.MoveTo(target, 0, 0)
                mSeek = v
            End Set
        End Property
    End Class

    Partial Public Class Options
        Public Property DefaultHighlightColorIndex As WdColorIndex = WdColorIndex.wdYellow
        Public Property ReplaceSelection As Boolean = True
        Public Property SmartCutPaste As Boolean = True
        Public Property CheckSpellingAsYouType As Boolean = True
        Public Property CheckGrammarAsYouType As Boolean = True
        Public Property Pagination As Boolean = True
        Public Property AutoFormatAsYouTypeApplyNumberedLists As Boolean = True
        Public Property AutoFormatAsYouTypeApplyBulletedLists As Boolean = True
    End Class

    ''' <summary>Word's built-in dialogs. No one sits at this stand-in: Show shows nothing and answers OK (-1) with the values set on the dialog.</summary>
    Partial Public Class Dialogs
        Default Public ReadOnly Property Item(Index As WdWordDialog) As Dialog
            Get
                Return New Dialog With {.Type = Index}
            End Get
        End Property
    End Class

    Partial Public Class Dialog
        Public Property Type As WdWordDialog

        Public Function Show(Optional TimeOut As Object = Nothing) As Integer
            Return -1
        End Function

        Public Function Display(Optional TimeOut As Object = Nothing) As Integer
            Return 0
        End Function

        Public Sub Execute()
            ExecuteToolDialog()
        End Sub
    End Class

    ''' <summary>The browse buttons: Next and Previous move the selection to the next table, field, section, picture, heading, comment or page break.</summary>
    Partial Public Class Browser
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Property Target As WdBrowseTarget
            Get
                Return App.BrowseTarget
            End Get
            Set(v As WdBrowseTarget)
                App.BrowseTarget = v
            End Set
        End Property

        Private Function Starts() As List(Of Integer)
            Dim d = App.ActiveDocument
            Select Case Target
                Case WdBrowseTarget.wdBrowseTable : Return d.Tables.Items.Select(Function(t) t.Range.mStart).ToList()
                Case WdBrowseTarget.wdBrowseField : Return d.FieldsIn(d.Main).Select(Function(f) f.mStart).ToList()
                Case WdBrowseTarget.wdBrowseSection : Return d.SectionList().Select(Function(s) s.mStart).ToList()
                Case WdBrowseTarget.wdBrowseGraphic : Return d.InlineShapes.Items.Select(Function(g) g.Range.mStart).Concat(d.ShapeList.Select(Function(g) g.Anchor.mStart)).ToList()
                Case WdBrowseTarget.wdBrowseHeading : Return d.Paragraphs.Items.Where(Function(p) p.OutlineLevel <> WdOutlineLevel.wdOutlineLevelBodyText).Select(Function(p) p.Range.mStart).ToList()
                Case WdBrowseTarget.wdBrowseComment : Return d.CommentList.Select(Function(c) c.mRange.mStart).ToList()
                Case WdBrowseTarget.wdBrowsePage : Return Enumerable.Range(0, d.Main.Length).Where(Function(i) d.Main.Text(i) = ChrW(12)).Select(Function(i) i + 1).ToList()
                Case Else : Return New List(Of Integer)
            End Select
        End Function

        Public Sub [Next]()
            Dim sel = App.Selection
            Dim x = Starts().Where(Function(p) p > sel.mStart).DefaultIfEmpty(-1).Min()
            If x >= 0 Then sel.SetRange(x, x)
        End Sub

        Public Sub Previous()
            Dim sel = App.Selection
            Dim x = Starts().Where(Function(p) p < sel.mStart).DefaultIfEmpty(-1).Max()
            If x >= 0 Then sel.SetRange(x, x)
        End Sub
    End Class

    Partial Public Class Application
        Friend BrowseTarget As WdBrowseTarget = WdBrowseTarget.wdBrowsePage
    End Class

End Namespace
