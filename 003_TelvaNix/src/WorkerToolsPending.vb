' Temporary: the one tool command that RunOneClickProcessing calls directly, until Worker.Tools.vb (which holds it)
' comes into the build with the INIT_Tools_* of 005. Deleted then.
Namespace TelvaNix
Partial Public Class Worker
    Private Sub FloatingToInline()
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_浮动式图形转嵌入式图形(App.Workspace.SharedState.ClassSettings)
    End Sub
End Class
End Namespace
