' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the members the 005_SoltaVel tools of Tools.TablesAndHelpers.vb
' and the files beside it that share its helpers
' call, on the model of the other Word.*.vb files. A row keeps its height rule, a picture its brightness and contrast
' (Word's normal is 0.5), a text box its text (a story of its own). CopyAsPicture and PasteSpecial as a picture replace
' the range by an inline picture the size of the page's text area. CommandBars.ExecuteMso records the command it ran
' (Word's own commands open dialogs, which show nothing here).

Namespace Microsoft.Office.Interop.Word

    Public Enum WdRowHeightRule
        wdRowHeightAuto = 0
        wdRowHeightAtLeast = 1
        wdRowHeightExactly = 2
    End Enum

    Public Enum WdPasteDataType
        wdPasteOLEObject = 0
        wdPasteRTF = 1
        wdPasteText = 2
        wdPasteMetafilePicture = 3
        wdPasteBitmap = 4
        wdPasteDeviceIndependentBitmap = 5
        wdPasteHyperlink = 7
        wdPasteShape = 8
        wdPasteEnhancedMetafile = 9
        wdPasteHTML = 10
    End Enum

    Public Enum WdOLEPlacement
        wdInLine = 0
        wdFloatOverText = 1
    End Enum

    Partial Public Class Row
        Public Property HeightRule As WdRowHeightRule
            Get
                Return CType(RowEnd.Value("HeightRule"), WdRowHeightRule)
            End Get
            Set(v As WdRowHeightRule)
                RowEnd.Assign("HeightRule", v)
            End Set
        End Property
    End Class

    Partial Public Class PictureFormat
        Public Property Brightness As Single
            Get
                Return If(Owner.Own.ContainsKey("Brightness"), CSng(Owner.Value("Brightness")), 0.5F)
            End Get
            Set(v As Single)
                Owner.Assign("Brightness", v)
            End Set
        End Property

        Public Property Contrast As Single
            Get
                Return If(Owner.Own.ContainsKey("Contrast"), CSng(Owner.Value("Contrast")), 0.5F)
            End Get
            Set(v As Single)
                Owner.Assign("Contrast", v)
            End Set
        End Property
    End Class

    Partial Public Class Shape
        Private mTextFrame As TextFrame

        ''' <summary>The text of a text box: a story of its own, one empty paragraph at first.</summary>
        Public ReadOnly Property TextFrame As TextFrame
            Get
                If mTextFrame Is Nothing Then mTextFrame = New TextFrame(New Story(Document, WdStoryType.wdTextFrameStory))
                Return mTextFrame
            End Get
        End Property
    End Class

    Partial Public Class TextFrame
        Private ReadOnly Body As Story

        Friend Sub New(body As Story)
            Me.Body = body
        End Sub

        Public ReadOnly Property TextRange As Range
            Get
                Return New Range(Body, 0, Body.Length)
            End Get
        End Property

        Public ReadOnly Property HasText As Boolean
            Get
                Return Body.Length > 1
            End Get
        End Property
    End Class

    Partial Public Class Application
        Friend PictureClip As Boolean
        Friend ReadOnly MsoCommands As New List(Of String)
        Private mCommandBars As CommandBars

        Public ReadOnly Property CommandBars As CommandBars
            Get
                If mCommandBars Is Nothing Then mCommandBars = New CommandBars(Me)
                Return mCommandBars
            End Get
        End Property
    End Class

    ''' <summary>Word's command bars (Office's CommandBars): ExecuteMso runs a built-in command by its name.</summary>
    Partial Public Class CommandBars
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Sub ExecuteMso(idMso As String)
            App.MsoCommands.Add(idMso)
        End Sub
    End Class

    Partial Public Class Range
        ''' <summary>Copies the range as a picture of itself.</summary>
        Public Sub CopyAsPicture()
            Copy()
            Application.PictureClip = True
        End Sub

        ''' <summary>Pastes what CopyAsPicture copied as an inline picture when a picture format is asked for (the size of the
        ''' text area of the range's page); anything else pastes the copied text.</summary>
        Public Sub PasteSpecial(Optional IconIndex As Object = Nothing, Optional Link As Object = Nothing, Optional Placement As Object = Nothing,
                                Optional DisplayAsIcon As Object = Nothing, Optional DataType As Object = Nothing, Optional IconFileName As Object = Nothing,
                                Optional IconLabel As Object = Nothing)
            Dim asPicture = Application.PictureClip AndAlso DataType IsNot Nothing AndAlso
                {WdPasteDataType.wdPasteEnhancedMetafile, WdPasteDataType.wdPasteMetafilePicture, WdPasteDataType.wdPasteBitmap, WdPasteDataType.wdPasteDeviceIndependentBitmap}.Contains(CType(CInt(DataType), WdPasteDataType))
            If Not asPicture Then
                Paste()
                Return
            End If
            Dim page = Sections(1).PageSetup
            Dim shape As New InlineShape With {.Type = WdInlineShapeType.wdInlineShapePicture}
            shape.Width = page.PageWidth - page.LeftMargin - page.RightMargin
            shape.Height = page.PageHeight - page.TopMargin - page.BottomMargin
            Replace(ChrW(1))
            mStory.Chars(mStart).Tag = shape
            shape.Story = mStory
        End Sub
    End Class

End Namespace
