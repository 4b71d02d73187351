' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the members the worker of 003_TelvaNix calls, on the
' model of the other Word.*.vb files. The page numbering of a header or footer (HeaderFooter.PageNumbers) is a setting
' of its section, kept with the section's page setup (keys PageNumbers.*) and written in the dump with it.

Namespace Microsoft.Office.Interop.Word

    Partial Public Class HeaderFooter
        Public ReadOnly Property PageNumbers As PageNumbers
            Get
                Return New PageNumbers(Section)
            End Get
        End Property
    End Class

    ''' <summary>The page numbering of a section: restart at the section, first number and number style.</summary>
    Partial Public Class PageNumbers
        Private ReadOnly Section As Section

        Friend Sub New(section As Section)
            Me.Section = section
        End Sub

        Private Function Value(key As String, fallback As Object) As Object
            Dim v As Object = Nothing
            Return If(Section.Setup.TryGetValue("PageNumbers." & key, v), v, fallback)
        End Function

        Public Property RestartNumberingAtSection As Boolean
            Get
                Return Value("RestartNumberingAtSection", False)
            End Get
            Set(v As Boolean)
                Section.Setup("PageNumbers.RestartNumberingAtSection") = v
            End Set
        End Property

        Public Property StartingNumber As Integer
            Get
                Return Value("StartingNumber", 0)
            End Get
            Set(v As Integer)
                Section.Setup("PageNumbers.StartingNumber") = v
            End Set
        End Property

        Public Property NumberStyle As WdPageNumberStyle
            Get
                Return Value("NumberStyle", WdPageNumberStyle.wdPageNumberStyleArabic)
            End Get
            Set(v As WdPageNumberStyle)
                Section.Setup("PageNumbers.NumberStyle") = v
            End Set
        End Property
    End Class

End Namespace
