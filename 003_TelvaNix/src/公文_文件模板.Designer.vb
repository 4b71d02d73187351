Namespace TelvaNix
Partial Class 公文_文件模板
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents 评估编制单位TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估项目名称TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents 评估组织单位TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估编制单位TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents 评估部主任TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估小组成员TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents 评估项目负责人TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估预留1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估经理TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估首席专家TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 评估预留1TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估经理TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估首席专家TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估部主任TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents 评估小组成员TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估项目负责人TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估项目名称TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 评估组织单位TextBox名称 As System.Windows.Forms.TextBox
    Friend WithEvents 设置GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 公文_主送单位CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_数字123Button As System.Windows.Forms.Button
    Friend WithEvents 公文_数字123CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_正文文本CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_中文一二三CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_附件目录CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_正文文本Button As System.Windows.Forms.Button
    Friend WithEvents 公文_主送单位Button As System.Windows.Forms.Button
    Friend WithEvents 公文_中文一二三Button As System.Windows.Forms.Button
    Friend WithEvents 公文_数字括号123Button As System.Windows.Forms.Button
    Friend WithEvents 公文_文件标题CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_密级CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_文件标题Button As System.Windows.Forms.Button
    Friend WithEvents 公文_密级Button As System.Windows.Forms.Button
    Friend WithEvents 公文_摘要CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_发文机关CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_摘要Button As System.Windows.Forms.Button
    Friend WithEvents 公文_发文机关Button As System.Windows.Forms.Button
    Friend WithEvents 公文_附件标题CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_目录CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 公文_附件目录Button As System.Windows.Forms.Button
End Class
End Namespace
