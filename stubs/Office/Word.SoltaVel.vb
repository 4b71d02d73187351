' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the members the tools of 005_SoltaVel call, on the model
' of the other Word.*.vb files. Editable ranges (Range.Editors) are kept per document, symbols and enclosures go into
' the text, PDF export and printing write files, and the three dialogs the tools use late (find and replace, summary
' information, protect document) keep what is set on them per application, as Word's dialogs remember their entries.
' Printing writes "<name>.print.txt" (the text and the copy count) into the folder named by OFFICE_STANDIN_WORD_PRINTS
' (the current folder when it is not set).
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    Partial Public Class Document
        ''' <summary>The ranges marked editable (Range.Editors.Add) with the editor they are marked for.</summary>
        Friend ReadOnly EditableList As New List(Of Tuple(Of Range, Integer))
        Friend ProtectPassword As String = ""
        Friend ReadOnly SummaryValues As New Dictionary(Of String, Object)

        ''' <summary>Selects the editable ranges of the editor: Word shows them all at once; the selection here spans the first
        ''' to the last of them, and the ranges stay listed in the document.</summary>
        Public Sub SelectAllEditableRanges(Optional EditorID As Object = Nothing)
            Dim list = EditableFor(EditorID)
            If list.Count = 0 Then Return
            Me.Select()
            Application.Selection.SetRange(list.Min(Function(r) r.mStart), list.Max(Function(r) r.mEnd))
        End Sub

        Public Sub DeleteAllEditableRanges(Optional EditorID As Object = Nothing)
            Dim id = If(EditorID Is Nothing, Nothing, CObj(CInt(EditorID)))
            EditableList.RemoveAll(Function(t) id Is Nothing OrElse t.Item2 = CInt(id))
        End Sub

        Friend Function EditableFor(EditorID As Object) As List(Of Range)
            Return EditableList.Where(Function(t) EditorID Is Nothing OrElse t.Item2 = CInt(EditorID)).Select(Function(t) t.Item1).ToList()
        End Function

        ''' <summary>Writes the document's text in the stand-in's file format to the output file (the document keeps its own path).</summary>
        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As WdExportFormat, Optional OpenAfterExport As Object = Nothing, Optional OptimizeFor As Object = Nothing,
                                       Optional Range As Object = Nothing, Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Item As Object = Nothing,
                                       Optional IncludeDocProps As Object = Nothing, Optional KeepIRM As Object = Nothing, Optional CreateBookmarks As Object = Nothing,
                                       Optional DocStructureTags As Object = Nothing, Optional BitmapMissingFonts As Object = Nothing, Optional UseISO19005_1 As Object = Nothing)
            DocumentFile.Save(Me, IO.Path.GetFullPath(OutputFileName))
        End Sub

        Public Sub Protect(Type As WdProtectionType, NoReset As Object, Password As Object, UseIRM As Object, EnforceStyleLock As Object)
            Protect(Type, NoReset)
            ProtectPassword = If(CStr(Password), "")
        End Sub
    End Class

    Partial Friend Module DocumentFile
        ''' <summary>The lines the dump gets for what the tools set: editable ranges, protection and summary information.</summary>
        Friend Sub DumpToolState(d As Document, w As StringBuilder)
            For Each t In d.EditableList : w.AppendLine($"editable [{t.Item1.mStart}-{t.Item1.mEnd}] editor {t.Item2}") : Next
            If d.ProtectionType <> WdProtectionType.wdNoProtection Then w.AppendLine($"protection {d.ProtectionType} password ""{d.ProtectPassword}""")
            For Each kv In d.SummaryValues.OrderBy(Function(x) x.Key, StringComparer.Ordinal) : w.AppendLine($"property {kv.Key} ""{kv.Value}""") : Next
        End Sub
    End Module

    Partial Public Class Range
        Public ReadOnly Property Editors As Editors
            Get
                Return New Editors(Me)
            End Get
        End Property

        ''' <summary>Puts the symbol in place of the range, in the given font.</summary>
        Public Sub InsertSymbol(CharacterNumber As Integer, Optional Font As Object = Nothing, Optional Unicode As Object = Nothing, Optional Bias As Object = Nothing)
            Replace(ChrW(CharacterNumber And &HFFFF))
            If Font IsNot Nothing AndAlso CStr(Font) <> "" Then Me.Font.Name = CStr(Font)
        End Sub

        ''' <summary>Encloses the range's text (or EnclosedText) in a circle, square, triangle or diamond: Word's eq \o\ac field.</summary>
        Public Sub ModifyEnclosure(Style As Object, Optional Symbol As Object = Nothing, Optional EnclosedText As Object = Nothing)
            Dim text = If(EnclosedText Is Nothing OrElse CStr(EnclosedText) = "", Me.Text, CStr(EnclosedText))
            Dim mark = {"○", "□", "△", "◇"}(CInt(If(Symbol, 0)))
            Dim code = "eq \o\ac(" & mark & "," & text & ")"
            Dim a = mStart
            Field.Build(mStory, a, mEnd, code, text, WdFieldType.wdFieldFormula)
            SetRange(a, a + code.Length + text.Length + 3)
        End Sub

        ''' <summary>The direction of the text (a paragraph value; in a table, of its cells' paragraphs).</summary>
        Public Property Orientation As WdTextOrientation
            Get
                Return CType(ParagraphFormat.Value("Orientation"), WdTextOrientation)
            End Get
            Set(v As WdTextOrientation)
                ParagraphFormat.Assign("Orientation", v)
            End Set
        End Property

        Public Sub PasteAndFormat(Type As WdRecoveryType)
            Paste()
        End Sub
    End Class

    ''' <summary>Range.Editors: Add marks the range editable for an editor (wdEditorEveryone and the like).</summary>
    Partial Public Class Editors
        Private ReadOnly Target As Range

        Friend Sub New(target As Range)
            Me.Target = target
        End Sub

        Public Function Add(EditorID As Object) As Editor
            Dim d = Target.Document
            Dim id = CInt(EditorID)
            If Not d.EditableList.Any(Function(t) t.Item2 = id AndAlso t.Item1.mStart = Target.mStart AndAlso t.Item1.mEnd = Target.mEnd) Then
                d.EditableList.Add(Tuple.Create(New Range(Target.mStory, Target.mStart, Target.mEnd), id))
            End If
            Return New Editor With {.ID = id}
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Target.Document.EditableList.Where(Function(t) t.Item1.Overlaps(Target.mStart, Target.mEnd)).Count()
            End Get
        End Property
    End Class

    Partial Public Class Editor
        Public Property ID As Integer
    End Class

    Partial Public Class Selection
        ''' <summary>Takes the character and paragraph formatting off the selection.</summary>
        Public Sub ClearFormatting()
            For Each c In CharSlots() : c.Font = CharInfo.NoValues : Next
            For Each c In MarkSlots() : c.Para = CharInfo.NoValues : Next
            Document?.Touch()
        End Sub

        Private Function CellHere() As Cell
            Dim c = mStory.Chars(Math.Min(mStart, mStory.Length - 1)).Cell
            If c Is Nothing Then Throw New System.Runtime.InteropServices.COMException("This command is not available because the selection is not in a table.")
            Return c
        End Function

        Public Sub SelectRow()
            Dim c = CellHere()
            Dim row = c.Table.RowList().First(Function(r) r.CellList.Contains(c) OrElse r.RowEnd Is c)
            SetRange(row.Range.mStart, row.Range.mEnd)
        End Sub

        Public Sub InsertRowsBelow(Optional NumRows As Object = 1)
            Dim c = CellHere()
            Dim row = c.Table.RowList().First(Function(r) r.CellList.Contains(c) OrElse r.RowEnd Is c)
            Dim pos = row.Range.mEnd
            For n = 1 To CInt(If(NumRows, 1))
                Dim text As New StringBuilder, owners As New List(Of Cell)
                For Each x In row.CellList.Concat({row.RowEnd})
                    Dim nc As New Cell With {.Table = c.Table, .IsRowEnd = x.IsRowEnd}
                    text.Append(ChrW(13)).Append(ChrW(7))
                    owners.Add(nc) : owners.Add(nc)
                Next
                Dim basis = mStory.Chars(pos - 1).CopyFormat()
                basis.Cell = Nothing
                mStory.Insert(pos, text.ToString(), basis)
                For i = 0 To owners.Count - 1 : mStory.Chars(pos + i).Cell = owners(i) : Next
            Next
        End Sub
    End Class

    Partial Public Class Shape
        ''' <summary>A shape here is a drawing, no embedded object: its ProgID is empty.</summary>
        Public ReadOnly Property OLEFormat As OLEFormat
            Get
                Return New OLEFormat
            End Get
        End Property
    End Class

    Partial Public Class OLEFormat
        Public ReadOnly Property ProgID As String = ""
    End Class

    Partial Public Class View
        Public Property SplitSpecial As WdSpecialPane = WdSpecialPane.wdPaneNone
    End Class

    Partial Public Class Application
        ''' <summary>What the built-in dialogs hold, by dialog: entries set by the code or by whoever answers the dialog.</summary>
        Friend ReadOnly DialogValues As New Dictionary(Of WdWordDialog, Dictionary(Of String, Object))

        ''' <summary>Prints the active document, or the file FileName names, as "&lt;name&gt;.print.txt" in the print folder.</summary>
        Public Sub PrintOut(Optional Background As Object = Nothing, Optional Append As Object = Nothing, Optional Range As Object = Nothing, Optional OutputFileName As Object = Nothing,
                            Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Item As Object = Nothing, Optional Copies As Object = Nothing,
                            Optional Pages As Object = Nothing, Optional PageType As Object = Nothing, Optional PrintToFile As Object = Nothing, Optional Collate As Object = Nothing,
                            Optional FileName As Object = Nothing, Optional ActivePrinterMacGX As Object = Nothing, Optional ManualDuplexPrint As Object = Nothing,
                            Optional PrintZoomColumn As Object = Nothing, Optional PrintZoomRow As Object = Nothing, Optional PrintZoomPaperWidth As Object = Nothing,
                            Optional PrintZoomPaperHeight As Object = Nothing)
            Dim text As String, name As String
            If FileName IsNot Nothing AndAlso CStr(FileName) <> "" Then
                Dim full = Path.GetFullPath(CStr(FileName))
                Dim d As New Document(Me)
                DocumentFile.Load(d, full)
                text = d.Content.Text
                name = Path.GetFileName(full)
            Else
                text = ActiveDocument.Content.Text
                name = ActiveDocument.Name
            End If
            Dim folder = Environment.GetEnvironmentVariable("OFFICE_STANDIN_WORD_PRINTS")
            If String.IsNullOrEmpty(folder) Then folder = Environment.CurrentDirectory
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, name & ".print.txt"), "copies " & CInt(If(Copies, 1)) & vbLf & text.Replace(vbCr, vbLf), New UTF8Encoding(False))
        End Sub
    End Class

    ''' <summary>The entries of the find-and-replace, summary-information and protect-document dialogs. Execute does what the
    ''' dialog's OK does, on the active document.</summary>
    Partial Public Class Dialog
        Private Function Values() As Dictionary(Of String, Object)
            Dim app = Application.Current()
            Dim d As Dictionary(Of String, Object) = Nothing
            If Not app.DialogValues.TryGetValue(Type, d) Then
                d = New Dictionary(Of String, Object)
                app.DialogValues(Type) = d
            End If
            Return d
        End Function

        Private Function Entry(name As String, fallback As Object) As Object
            Dim v As Object = Nothing
            Return If(Values().TryGetValue(name, v), v, fallback)
        End Function

        Public Property Find As String
            Get
                Return CStr(Entry("Find", ""))
            End Get
            Set(v As String)
                Values()("Find") = v
            End Set
        End Property
        Public Property Replace As String
            Get
                Return CStr(Entry("Replace", ""))
            End Get
            Set(v As String)
                Values()("Replace") = v
            End Set
        End Property
        Public Property ReplaceAll As Boolean
            Get
                Return CBool(Entry("ReplaceAll", False))
            End Get
            Set(v As Boolean)
                Values()("ReplaceAll") = v
            End Set
        End Property
        Public Property Title As String
            Get
                Return CStr(Entry("Title", ""))
            End Get
            Set(v As String)
                Values()("Title") = v
            End Set
        End Property
        Public Property Subject As String
            Get
                Return CStr(Entry("Subject", ""))
            End Get
            Set(v As String)
                Values()("Subject") = v
            End Set
        End Property
        Public Property Author As String
            Get
                Return CStr(Entry("Author", ""))
            End Get
            Set(v As String)
                Values()("Author") = v
            End Set
        End Property
        Public Property Keywords As String
            Get
                Return CStr(Entry("Keywords", ""))
            End Get
            Set(v As String)
                Values()("Keywords") = v
            End Set
        End Property
        Public Property Comments As String
            Get
                Return CStr(Entry("Comments", ""))
            End Get
            Set(v As String)
                Values()("Comments") = v
            End Set
        End Property
        Public Property NoReset As Boolean
            Get
                Return CBool(Entry("NoReset", False))
            End Get
            Set(v As Boolean)
                Values()("NoReset") = v
            End Set
        End Property
        Public Property UseIRM As Boolean
            Get
                Return CBool(Entry("UseIRM", False))
            End Get
            Set(v As Boolean)
                Values()("UseIRM") = v
            End Set
        End Property
        Public Property EnforceStyleLock As Boolean
            Get
                Return CBool(Entry("EnforceStyleLock", False))
            End Get
            Set(v As Boolean)
                Values()("EnforceStyleLock") = v
            End Set
        End Property
        Public Property Password As String
            Get
                Return CStr(Entry("Password", ""))
            End Get
            Set(v As String)
                Values()("Password") = v
            End Set
        End Property

        ''' <summary>The dialog's OK on the active document: replace (all when ReplaceAll), store the summary, or protect.</summary>
        Friend Sub ExecuteToolDialog()
            Dim d = Application.Current().ActiveDocument
            If d Is Nothing Then Return
            Select Case Type
                Case WdWordDialog.wdDialogEditReplace
                    With d.Content.Find
                        .ClearFormatting()
                        .Text = Find
                        .Replacement.ClearFormatting()
                        .Replacement.Text = Replace
                        .Execute(Replace:=If(ReplaceAll, WdReplace.wdReplaceAll, WdReplace.wdReplaceOne))
                    End With
                Case WdWordDialog.wdDialogFileSummaryInfo
                    For Each k In {"Title", "Subject", "Author", "Keywords", "Comments"}
                        d.SummaryValues(k) = Entry(k, "")
                    Next
                    d.Touch()
                Case WdWordDialog.wdDialogToolsProtectDocument
                    d.Protect(WdProtectionType.wdAllowOnlyReading, NoReset, Password, UseIRM, EnforceStyleLock)
            End Select
        End Sub
    End Class

End Namespace
