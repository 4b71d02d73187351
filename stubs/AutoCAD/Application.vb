' Stand-in for AutoCAD's automation library (Autodesk.AutoCAD.Interop): the application, its drawings and their
' preferences. There is one running application per process, made on first use (GetObject below); each drawing keeps
' the entities, layers, line types and text styles added to it and writes them out as a readable list
' (<folder>/<drawing name>.txt, folder from AUTOCAD_STANDIN_FOLDER, else the working folder) when it is regenerated
' and when the process ends.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop

    <ComVisible(True), ProgId("AutoCAD.Application")>
    Public Class AcadApplication
        Private Shared mRunning As AcadApplication
        Friend ReadOnly DocumentList As New List(Of AcadDocument)
        Friend mActive As AcadDocument

        ''' <summary>The running application, made on first use (what GetObject(, "AutoCAD.Application") attaches to).</summary>
        Friend Shared ReadOnly Property Running As AcadApplication
            Get
                SyncLock GetType(AcadApplication)
                    If mRunning Is Nothing Then mRunning = New AcadApplication
                    Return mRunning
                End SyncLock
            End Get
        End Property

        Public Sub New()
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e) WriteAll()
            Documents.Add()
        End Sub

        Private Sub WriteAll()
            For Each d In DocumentList.ToArray()
                Try
                    d.Write()
                Catch
                End Try
            Next
        End Sub

        ''' <summary>The release, as AutoCAD gives it: its first two characters are the major version.</summary>
        Public ReadOnly Property Version As String = "18.0s (LMS Tech)"

        Public ReadOnly Property Preferences As New AcadPreferences

        Public ReadOnly Property Documents As AcadDocuments
            Get
                Return New AcadDocuments(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As AcadDocument
            Get
                Return mActive
            End Get
        End Property

        ''' <summary>Makes an object of the program's own COM classes; only the true colour of this version is served.</summary>
        Public Function GetInterfaceObject(ProgID As String) As Object
            If String.Equals(ProgID, "AutoCAD.AcCmColor." & Version.Substring(0, 2), StringComparison.OrdinalIgnoreCase) Then Return New AcadAcCmColor
            Throw New COMException("Problem in loading application", &H800401F3)
        End Function
    End Class

    Public Class AcadDocuments
        Private ReadOnly App As AcadApplication

        Friend Sub New(app As AcadApplication)
            Me.App = app
        End Sub

        ''' <summary>A new empty drawing (Drawing1.dwg, Drawing2.dwg, ...), which becomes the active one.</summary>
        Public Function Add(Optional TemplateName As Object = Nothing) As AcadDocument
            Dim d As New AcadDocument(App, "Drawing" & (App.DocumentList.Count + 1) & ".dwg")
            App.DocumentList.Add(d)
            App.mActive = d
            Return d
        End Function
    End Class

    Public Class AcadPreferences
        Public ReadOnly Property Display As New AcadPreferencesDisplay
    End Class

    ''' <summary>Colours as OLE colours (red in the low byte).</summary>
    Public Class AcadPreferencesDisplay
        Public Property GraphicsWinModelBackgrndColor As Integer = 0
        Public Property ModelCrosshairColor As Integer = &HFFFFFF
    End Class

    Public Class AcadDatabasePreferences
        Public Property LineWeightDisplay As Boolean
        Public Property TextFrameDisplay As Boolean
    End Class

    Public Class AcadDocument
        Private ReadOnly App As AcadApplication
        Friend ReadOnly Entities As New List(Of AcadEntity)
        Friend LastHandle As Integer = &H20

        Friend Sub New(app As AcadApplication, name As String)
            Me.App = app
            Me.Name = name
            ActiveTextStyle = TextStyles.Add("Standard")
            ActiveTextStyle.SetFont("Arial", False, False, 0, 0)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Application As AcadApplication
            Get
                Return App
            End Get
        End Property
        Public ReadOnly Property Preferences As New AcadDatabasePreferences
        Public ReadOnly Property Layers As New AcadLayers(Me)
        Public ReadOnly Property Linetypes As New AcadLineTypes
        Public ReadOnly Property TextStyles As New AcadTextStyles
        Public Property ActiveTextStyle As AcadTextStyle

        Public ReadOnly Property ModelSpace As AcadModelSpace
            Get
                Return New AcadModelSpace(Me)
            End Get
        End Property

        Friend Function NewHandle() As String
            LastHandle += 1
            Return LastHandle.ToString("X")
        End Function

        ''' <summary>Regenerating writes the drawing out.</summary>
        Public Sub Regen(WhichViewports As AcRegenType)
            Write()
        End Sub

        Friend ReadOnly Property OutputPath As String
            Get
                Dim folder = Environment.GetEnvironmentVariable("AUTOCAD_STANDIN_FOLDER")
                Return Path.Combine(If(String.IsNullOrEmpty(folder), Environment.CurrentDirectory, folder), Name & ".txt")
            End Get
        End Property

        ''' <summary>The readable list: settings, line types, text styles, layers, then one line per entity.</summary>
        Friend Sub Write()
            Dim w As New StringBuilder
            Dim display = App.Preferences.Display
            w.AppendLine("drawing " & Name)
            w.AppendLine($"display background={Ole(display.GraphicsWinModelBackgrndColor)} crosshair={Ole(display.ModelCrosshairColor)} lineweightdisplay={Preferences.LineWeightDisplay} textframedisplay={Preferences.TextFrameDisplay}")
            For Each t In Linetypes.List : w.AppendLine($"linetype {t.Name} ""{t.Description}""") : Next
            For Each s In TextStyles.List : w.AppendLine($"textstyle {s.Name} font=""{s.Typeface}"" bold={s.Bold} italic={s.Italic} charset={s.Charset}" & If(s Is ActiveTextStyle, " active", "")) : Next
            For Each l In Layers.List : w.AppendLine($"layer {l.Name} linetype={l.Linetype} lineweight={CInt(l.Lineweight)}") : Next
            For Each e In Entities : w.AppendLine(e.Describe()) : Next
            File.WriteAllText(OutputPath, w.ToString(), New UTF8Encoding(False))
        End Sub

        Private Shared Function Ole(c As Integer) As String
            Return $"RGB({c And &HFF},{(c >> 8) And &HFF},{(c >> 16) And &HFF})"
        End Function
    End Class

    ''' <summary>
    ''' VB's GetObject for this program's files: they import this namespace, so their GetObject(, "AutoCAD.Application")
    ''' binds here rather than to Microsoft.VisualBasic.Interaction.GetObject, which always fails under Mono. The AutoCAD
    ''' class gets the running stand-in; every other call goes on to Interaction.GetObject.
    ''' </summary>
    Public Module RunningObjects
        Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
            If String.IsNullOrEmpty(PathName) AndAlso String.Equals([Class], "AutoCAD.Application", StringComparison.OrdinalIgnoreCase) Then Return AcadApplication.Running
            Return Interaction.GetObject(PathName, [Class])
        End Function
    End Module

End Namespace
