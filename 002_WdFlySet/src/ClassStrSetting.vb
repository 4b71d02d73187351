''' <summary>
''' Makes a random string of KeyChars characters drawn from KeyLetters and KeyNumbers.
''' </summary>
Public Class ClassStrSetting
    Private Shared ReadOnly Random As New Random()
    Public KeyLetters As String = ""
    Public KeyNumbers As String = ""
    Public KeyChars As Integer

    Public Function Generate() As String
        Dim pool = (KeyLetters & KeyNumbers).Replace(ChrW(0), "")
        Dim result As New System.Text.StringBuilder
        SyncLock Random
            For i = 1 To KeyChars
                result.Append(pool(Random.Next(pool.Length)))
            Next
        End SyncLock
        Return result.ToString()
    End Function
End Class
