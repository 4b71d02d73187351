Namespace TelvaNix
Partial Public Class 格式_自定义标题
    Inherits Form

    Friend WithEvents 自定义扩展12CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展TableLayoutPanel As System.Windows.Forms.TableLayoutPanel

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' One row per custom extension: its button, which opens the font and paragraph dialog on that
    ''' preset, and for 12–30 the check box that previews it.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.自定义扩展TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 4, .AutoScroll = True}
        Me.自定义扩展5Button = New System.Windows.Forms.Button With {.Name = "自定义扩展5Button", .Text = "自定义扩展5", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展5Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展6Button = New System.Windows.Forms.Button With {.Name = "自定义扩展6Button", .Text = "自定义扩展6", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展6Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展7Button = New System.Windows.Forms.Button With {.Name = "自定义扩展7Button", .Text = "自定义扩展7", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展7Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展8Button = New System.Windows.Forms.Button With {.Name = "自定义扩展8Button", .Text = "自定义扩展8", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展8Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展9Button = New System.Windows.Forms.Button With {.Name = "自定义扩展9Button", .Text = "自定义扩展9", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展9Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展10Button = New System.Windows.Forms.Button With {.Name = "自定义扩展10Button", .Text = "自定义扩展10", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展10Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展11Button = New System.Windows.Forms.Button With {.Name = "自定义扩展11Button", .Text = "自定义扩展11", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展11Button)
        Me.自定义扩展TableLayoutPanel.Controls.Add(New System.Windows.Forms.Label)
        Me.自定义扩展12Button = New System.Windows.Forms.Button With {.Name = "自定义扩展12Button", .Text = "自定义扩展12", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展12Button)
        Me.自定义扩展12CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展12CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展12CheckBox)
        Me.自定义扩展13Button = New System.Windows.Forms.Button With {.Name = "自定义扩展13Button", .Text = "自定义扩展13", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展13Button)
        Me.自定义扩展13CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展13CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展13CheckBox)
        Me.自定义扩展14Button = New System.Windows.Forms.Button With {.Name = "自定义扩展14Button", .Text = "自定义扩展14", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展14Button)
        Me.自定义扩展14CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展14CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展14CheckBox)
        Me.自定义扩展15Button = New System.Windows.Forms.Button With {.Name = "自定义扩展15Button", .Text = "自定义扩展15", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展15Button)
        Me.自定义扩展15CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展15CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展15CheckBox)
        Me.自定义扩展16Button = New System.Windows.Forms.Button With {.Name = "自定义扩展16Button", .Text = "自定义扩展16", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展16Button)
        Me.自定义扩展16CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展16CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展16CheckBox)
        Me.自定义扩展17Button = New System.Windows.Forms.Button With {.Name = "自定义扩展17Button", .Text = "自定义扩展17", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展17Button)
        Me.自定义扩展17CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展17CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展17CheckBox)
        Me.自定义扩展18Button = New System.Windows.Forms.Button With {.Name = "自定义扩展18Button", .Text = "自定义扩展18", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展18Button)
        Me.自定义扩展18CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展18CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展18CheckBox)
        Me.自定义扩展19Button = New System.Windows.Forms.Button With {.Name = "自定义扩展19Button", .Text = "自定义扩展19", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展19Button)
        Me.自定义扩展19CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展19CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展19CheckBox)
        Me.自定义扩展20Button = New System.Windows.Forms.Button With {.Name = "自定义扩展20Button", .Text = "自定义扩展20", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展20Button)
        Me.自定义扩展20CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展20CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展20CheckBox)
        Me.自定义扩展21Button = New System.Windows.Forms.Button With {.Name = "自定义扩展21Button", .Text = "自定义扩展21", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展21Button)
        Me.自定义扩展21CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展21CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展21CheckBox)
        Me.自定义扩展22Button = New System.Windows.Forms.Button With {.Name = "自定义扩展22Button", .Text = "自定义扩展22", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展22Button)
        Me.自定义扩展22CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展22CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展22CheckBox)
        Me.自定义扩展23Button = New System.Windows.Forms.Button With {.Name = "自定义扩展23Button", .Text = "自定义扩展23", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展23Button)
        Me.自定义扩展23CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展23CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展23CheckBox)
        Me.自定义扩展24Button = New System.Windows.Forms.Button With {.Name = "自定义扩展24Button", .Text = "自定义扩展24", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展24Button)
        Me.自定义扩展24CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展24CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展24CheckBox)
        Me.自定义扩展25Button = New System.Windows.Forms.Button With {.Name = "自定义扩展25Button", .Text = "自定义扩展25", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展25Button)
        Me.自定义扩展25CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展25CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展25CheckBox)
        Me.自定义扩展26Button = New System.Windows.Forms.Button With {.Name = "自定义扩展26Button", .Text = "自定义扩展26", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展26Button)
        Me.自定义扩展26CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展26CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展26CheckBox)
        Me.自定义扩展27Button = New System.Windows.Forms.Button With {.Name = "自定义扩展27Button", .Text = "自定义扩展27", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展27Button)
        Me.自定义扩展27CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展27CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展27CheckBox)
        Me.自定义扩展28Button = New System.Windows.Forms.Button With {.Name = "自定义扩展28Button", .Text = "自定义扩展28", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展28Button)
        Me.自定义扩展28CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展28CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展28CheckBox)
        Me.自定义扩展29Button = New System.Windows.Forms.Button With {.Name = "自定义扩展29Button", .Text = "自定义扩展29", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展29Button)
        Me.自定义扩展29CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展29CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展29CheckBox)
        Me.自定义扩展30Button = New System.Windows.Forms.Button With {.Name = "自定义扩展30Button", .Text = "自定义扩展30", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展30Button)
        Me.自定义扩展30CheckBox = New System.Windows.Forms.CheckBox With {.Name = "自定义扩展30CheckBox", .AutoSize = True}
        Me.自定义扩展TableLayoutPanel.Controls.Add(Me.自定义扩展30CheckBox)
        Me.Controls.Add(Me.自定义扩展TableLayoutPanel)
        Me.ClientSize = New System.Drawing.Size(560, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自定义标题格式"
    End Sub

End Class
End Namespace
