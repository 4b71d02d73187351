Namespace TelvaNix
Partial Class 格式_自定义标题
    Inherits System.Windows.Forms.Form

    Friend WithEvents 自定义扩展13CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展14CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展15CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展16CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展5Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展6Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展7Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展8Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展9Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展10Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展11Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展12Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展13Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展14Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展15Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展16Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展17CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展18CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展19CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展20CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展21CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展22CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展23CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展24CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展25CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展26CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展27CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展28CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展30CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展29CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义扩展30Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展17Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展18Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展19Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展20Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展21Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展22Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展23Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展24Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展25Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展26Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展27Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展28Button As System.Windows.Forms.Button
    Friend WithEvents 自定义扩展29Button As System.Windows.Forms.Button
End Class
End Namespace
