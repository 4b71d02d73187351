' Stand-in for the third-party gListviewControl.gListView: a plain ListView in details view, as the program's
' main window uses it for its logs (rows of columns, each row with its icon and its colour).
Namespace gListviewControl

    Public Class gListView
        Inherits ListView

        Public Sub New()
            View = View.Details
            FullRowSelect = True
            GridLines = True
            DoubleBuffered = True
        End Sub
    End Class

End Namespace
