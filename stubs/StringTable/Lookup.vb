' Stand-in for the program's hidden string table (StringTable.Lookup). The table's data is not here and never
' will be: every string is a placeholder that names its id (ID268100: letters and digits, so that a Find with or without
' wildcards finds only the placeholder itself), and every flag is False unless a test sets it.
Namespace StringTable

    Public NotInheritable Class Lookup

        Private Shared ReadOnly Flags As New Dictionary(Of Integer, Boolean)

        Private Sub New()
        End Sub

        Public Shared Function GetString(ByVal id As Integer) As String
            Return "ID" & id
        End Function

        Public Shared Function GetProcess(ByVal id As Integer) As String
            Return "ID" & id
        End Function

        Public Shared Function GetFlag(ByVal id As Integer) As Boolean
            SyncLock Flags
                Return Flags.ContainsKey(id) AndAlso Flags(id)
            End SyncLock
        End Function

        ''' <summary>Only a test's own call sets a flag; the program never calls this.</summary>
        Public Shared Sub SetFlag(ByVal id As Integer, ByVal value As Boolean)
            SyncLock Flags
                Flags(id) = value
            End SyncLock
        End Sub

    End Class

End Namespace
