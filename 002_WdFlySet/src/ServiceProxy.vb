' A thin forwarding layer over Service.Function.CoreService, reached through the shared instance
' in service. Each method passes its arguments unchanged and in the same order to a CoreService
' method, then returns that method's string.
Option Strict On
Option Explicit On
Option Infer On


Public Class ServiceProxy
  ''' <summary>
  ''' Each ServiceProxy creates and holds its own CoreService for its whole lifetime.
  ''' </summary>
  Private ReadOnly coreService As New Service.Function.CoreService()
  ''' <summary>
  ''' Creating this shared instance also creates the CoreService that every caller of service uses.
  ''' </summary>
  Public Shared ReadOnly service As New ServiceProxy


  ''' <summary>
  ''' Passes the document's paragraph texts plus the chapter, part and section recognition settings
  ''' to coreService.coreService, and returns its string.
  ''' </summary>
  Function Set_GetDocstr_Title( _
     ByVal DocStr As String(), _
     ByVal Str_C_章与节_分隔符1 As String, _
     ByVal Str_C_章与节_分隔符2 As String, _
     ByVal Int_C_章与节_分隔符间隔长度 As Integer, _
     ByVal Str_C_章与节_章识别首字 As String, _
     ByVal Str_C_章与节_章识别次字 As String, _
     ByVal Str_C_章与节_篇识别首字 As String, _
     ByVal Str_C_章与节_篇识别次字 As String, _
     ByVal Str_C_章与节_节识别首字 As String, _
     ByVal Str_C_章与节_节识别次字 As String, _
     ByVal Str_全部自定义特征字符串首字 As String _
     ) As String

    Dim result As String = coreService.coreService( _
                                                   DocStr, _
                                                   Str_C_章与节_分隔符1, _
                                                   Str_C_章与节_分隔符2, _
                                                   Int_C_章与节_分隔符间隔长度, _
                                                   Str_C_章与节_章识别首字, _
                                                   Str_C_章与节_章识别次字, _
                                                   Str_C_章与节_篇识别首字, _
                                                   Str_C_章与节_篇识别次字, _
                                                   Str_C_章与节_节识别首字, _
                                                   Str_C_章与节_节识别次字, _
                                                   Str_全部自定义特征字符串首字 _
                                                       )
    Return result

  End Function


  Function Set_GetHeaderFooterString( _
     ByVal SectionFirstParStr As String() _
     ) As String

    ' Passes the first-paragraph texts of the sections to coreService2 and returns its string.
    Dim result As String = coreService.coreService2(SectionFirstParStr)
    Return result

  End Function


End Class
