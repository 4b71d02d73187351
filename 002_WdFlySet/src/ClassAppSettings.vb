Imports System.IO
Imports System.Xml

''' <summary>
''' A settings file in the appSettings form
''' (&lt;configuration&gt;&lt;appSettings&gt;&lt;add key="" value=""/&gt;...): GetSetting reads a key
''' ("" when absent or when the file is missing), SaveSetting writes it and saves the file at once.
''' </summary>
Public Class ClassAppSettings
    Private ReadOnly Path As String

    Public Sub New(ByVal path As String)
        Me.Path = path
    End Sub

    Private Function Load() As XmlDocument
        Dim doc As New XmlDocument
        If File.Exists(Path) Then
            doc.Load(Path)
        Else
            doc.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings /></configuration>")
        End If
        Return doc
    End Function

    Private Shared Function Find(ByVal doc As XmlDocument, ByVal key As String) As XmlElement
        For Each node As XmlElement In doc.SelectNodes("/configuration/appSettings/add")
            If node.GetAttribute("key") = key Then Return node
        Next
        Return Nothing
    End Function

    Public Function GetSetting(ByVal key As String) As String
        Dim node = Find(Load(), key)
        Return If(node Is Nothing, "", node.GetAttribute("value"))
    End Function

    Public Sub SaveSetting(ByVal key As String, ByVal value As String)
        Dim doc = Load()
        Dim node = Find(doc, key)
        If node Is Nothing Then
            node = doc.CreateElement("add")
            node.SetAttribute("key", key)
            doc.SelectSingleNode("/configuration/appSettings").AppendChild(node)
        End If
        node.SetAttribute("value", value)
        doc.Save(Path)
    End Sub
End Class
