''' <summary>
''' The ClsSet member the 005 tools need and that 002 does not declare: the path of the config .db3 that the settings
''' were loaded from, which the 图形统一修正 dialog hands on to the format dialog (ClsStyle). The program sets it where it
''' loads the settings.
''' </summary>
Partial Public Class ClsSet
    Public Pub_Path_ConfigDB3 As String
End Class
