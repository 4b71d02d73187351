Imports System.Collections.Specialized
Imports System.Configuration
Imports System.Net
Imports System.Web.Script.Serialization

Namespace Service.Function

    ''' <summary>
    ''' Asks the server for the rules that read document text: the heading lines of a document
    ''' (rule/title) and the header and footer texts of its sections (rule/headerFooter). It posts to
    ''' http://{hostIp}/client/{service} (hostIp from the program's App.config) as the program's
    ''' DAO client does, with the signed-in user's Token, and returns the answer's "result" text,
    ''' or "" when the server refuses or cannot be reached.
    ''' </summary>
    Public Class CoreService
        ''' <summary>The signed-in user's token, set at sign-in; "telvanix" before that, as DAO sends.</summary>
        Public Shared Property Token As String = "telvanix"

        Public Function coreService(ByVal DocStr As String(), ByVal 分隔符1 As String, ByVal 分隔符2 As String, ByVal 分隔符间隔长度 As Integer,
                                    ByVal 章识别首字 As String, ByVal 章识别次字 As String, ByVal 篇识别首字 As String, ByVal 篇识别次字 As String,
                                    ByVal 节识别首字 As String, ByVal 节识别次字 As String, ByVal 全部自定义特征字符串首字 As String) As String
            Return Ask("rule/title", New NameValueCollection From {
                {"docStr", String.Join(vbLf, DocStr)}, {"separator1", 分隔符1}, {"separator2", 分隔符2},
                {"separatorLength", 分隔符间隔长度.ToString()}, {"chapterFirst", 章识别首字}, {"chapterSecond", 章识别次字},
                {"partFirst", 篇识别首字}, {"partSecond", 篇识别次字}, {"sectionFirst", 节识别首字},
                {"sectionSecond", 节识别次字}, {"customFirst", 全部自定义特征字符串首字}})
        End Function

        Public Function coreService2(ByVal SectionFirstParStr As String()) As String
            Return Ask("rule/headerFooter", New NameValueCollection From {{"sectionFirstParStr", String.Join(vbLf, SectionFirstParStr)}})
        End Function

        Public Shared Function Ask(ByVal service As String, ByVal fields As NameValueCollection) As String
            Try
                fields("token") = Token
                Using client As New WebClient With {.Encoding = Text.Encoding.UTF8}
                    Dim url = "http://" & ConfigurationManager.AppSettings("hostIp") & "/client/" & service
                    Dim body = Text.Encoding.UTF8.GetString(client.UploadValues(url, "POST", fields))
                    Dim answer = TryCast(New JavaScriptSerializer().DeserializeObject(body), Dictionary(Of String, Object))
                    If answer Is Nothing OrElse Not answer.ContainsKey("status") OrElse Not CBool(answer("status")) Then Return ""
                    Dim extra = TryCast(answer("extra"), Dictionary(Of String, Object))
                    If extra Is Nothing OrElse Not extra.ContainsKey("result") Then Return ""
                    Return CStr(extra("result"))
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

End Namespace
