' Stores the given settings object and config path on this form, shows it as a modal dialog, then
' disposes it once closed.
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel
Imports ppt = Microsoft.Office.Interop.PowerPoint

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form


    Public Sub 字体和段落格式(ByVal WFS1 As ClsSet, ByVal Pub_Path_ConfigDB31 As String)
        WFS = WFS1
        Pub_Path_ConfigDB3 = Pub_Path_ConfigDB31
        ' ShowDialog blocks until the dialog closes, so the fields must be assigned before it.
        Me.ShowDialog()
        ' The form is disposed after closing, so this instance cannot be shown again.
        Me.Dispose()
    End Sub


End Class
