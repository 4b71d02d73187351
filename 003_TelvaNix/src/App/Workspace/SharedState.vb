' Holds one module-wide set of shared members: a document interface, a settings object, tool and
' action objects created when the module is first used, enum-typed modes and string values.
Namespace App.Workspace
Friend Module SharedState
    '接口
    Public DocumentInterface As DynamicDLL.localInterface.DocInter
    '设置

    Public ClassSettings As New WdFlySet.ClsSet
    '功能
    Public OneKeyAction As New WdFlyAuto.OneKey
    Public GetReadyAction As New WdFlyAuto.Getready
    Public ToolBox As New SoltaVel.Tools
    Public ManualTools As New SoltaVel.Manual
    Public CadTools As New SoltaVel.CAD
    '类型定义
    Public ParamSaveMode As WdFlySet.E_参数保存方式
    Public AnyObjectType As WdFlySet.E_任意对象
    Public NumberSwapMode As WdFlySet.E_数字编号互换
    ''' <summary>
    ''' Shares its enum type with NumberSwapMode but is a separate field, so each is set on its own.
    ''' </summary>
    Public SecondNumberSwapMode As WdFlySet.E_数字编号互换
    '文件路径
    Public TextValue1 As String  'com文件路径
    Public TextValue2 As String  '软件安装路径
    Public TextValue3 As String
    Public TextValue4 As String
    Public TextValue5 As String
    Public TextValue6 As String
    Public TextValue7 As String


End Module
End Namespace
