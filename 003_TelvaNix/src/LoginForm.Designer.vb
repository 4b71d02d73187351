Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents 账号Label As System.Windows.Forms.Label
    Friend WithEvents 账号TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 密码Label As System.Windows.Forms.Label
    Friend WithEvents 密码TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 登录Button As System.Windows.Forms.Button
    Friend WithEvents 取消Button As System.Windows.Forms.Button
    Friend WithEvents 提示Label As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.账号Label = New System.Windows.Forms.Label()
        Me.账号TextBox = New System.Windows.Forms.TextBox()
        Me.密码Label = New System.Windows.Forms.Label()
        Me.密码TextBox = New System.Windows.Forms.TextBox()
        Me.登录Button = New System.Windows.Forms.Button()
        Me.取消Button = New System.Windows.Forms.Button()
        Me.提示Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.账号Label.AutoSize = True
        Me.账号Label.Location = New System.Drawing.Point(20, 23)
        Me.账号Label.Name = "账号Label"
        Me.账号Label.Text = "账号："
        '
        Me.账号TextBox.Location = New System.Drawing.Point(80, 20)
        Me.账号TextBox.Name = "账号TextBox"
        Me.账号TextBox.Size = New System.Drawing.Size(200, 21)
        Me.账号TextBox.TabIndex = 0
        '
        Me.密码Label.AutoSize = True
        Me.密码Label.Location = New System.Drawing.Point(20, 56)
        Me.密码Label.Name = "密码Label"
        Me.密码Label.Text = "密码："
        '
        Me.密码TextBox.Location = New System.Drawing.Point(80, 53)
        Me.密码TextBox.Name = "密码TextBox"
        Me.密码TextBox.Size = New System.Drawing.Size(200, 21)
        Me.密码TextBox.TabIndex = 1
        Me.密码TextBox.UseSystemPasswordChar = True
        '
        Me.登录Button.Location = New System.Drawing.Point(80, 90)
        Me.登录Button.Name = "登录Button"
        Me.登录Button.Size = New System.Drawing.Size(90, 26)
        Me.登录Button.TabIndex = 2
        Me.登录Button.Text = "登录"
        '
        Me.取消Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.取消Button.Location = New System.Drawing.Point(190, 90)
        Me.取消Button.Name = "取消Button"
        Me.取消Button.Size = New System.Drawing.Size(90, 26)
        Me.取消Button.TabIndex = 3
        Me.取消Button.Text = "取消"
        '
        Me.提示Label.ForeColor = System.Drawing.Color.Red
        Me.提示Label.Location = New System.Drawing.Point(20, 126)
        Me.提示Label.Name = "提示Label"
        Me.提示Label.Size = New System.Drawing.Size(270, 36)
        '
        'LoginForm
        '
        Me.AcceptButton = Me.登录Button
        Me.CancelButton = Me.取消Button
        Me.ClientSize = New System.Drawing.Size(310, 170)
        Me.Controls.Add(Me.账号Label)
        Me.Controls.Add(Me.账号TextBox)
        Me.Controls.Add(Me.密码Label)
        Me.Controls.Add(Me.密码TextBox)
        Me.Controls.Add(Me.登录Button)
        Me.Controls.Add(Me.取消Button)
        Me.Controls.Add(Me.提示Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
