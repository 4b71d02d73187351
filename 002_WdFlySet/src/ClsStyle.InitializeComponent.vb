Partial Class ClsStyle

    ''' <summary>
    ''' Makes the form's container only; the layout of the dialog's controls is issue 4's
    ''' (ClsStyle dialog), which fills this method.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.Text = "字体和段落格式"
    End Sub

End Class
