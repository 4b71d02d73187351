' Stand-ins for third-party WinForms controls that can't be had here (PowerPacks shapes, ColorPicker,
' FontPicker, gListView): small working controls with the members the program uses (stubs/README.md).
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>A shape drawn by the ShapeContainer it belongs to.</summary>
    Public MustInherit Class Shape
        Implements IDisposable
        Private mParent As ShapeContainer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property BorderWidth As Integer = 1
        Public Property BorderStyle As DashStyle = DashStyle.Solid

        Public Property Parent As ShapeContainer
            Get
                Return mParent
            End Get
            Set(v As ShapeContainer)
                If mParent Is v Then Return
                mParent?.Shapes.Remove(Me)
                mParent = v
                If v IsNot Nothing AndAlso Not v.Shapes.Contains(Me) Then v.Shapes.Add(Me)
            End Set
        End Property

        Friend Sub SetParent(v As ShapeContainer)
            mParent = v
        End Sub

        Protected Function MakePen() As Pen
            Return New Pen(BorderColor, BorderWidth) With {.DashStyle = BorderStyle}
        End Function

        Friend MustOverride Sub Draw(g As Graphics)

        Public Sub Invalidate()
            mParent?.Invalidate()
        End Sub

        Public Sub BringToFront()
        End Sub

        Public Sub SendToBack()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Parent = Nothing
        End Sub
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2) in its container's coordinates.</summary>
    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Public Sub New()
        End Sub

        Public Sub New(parent As ShapeContainer)
            Me.Parent = parent
        End Sub

        Public Property StartPoint As Point
            Get
                Return New Point(X1, Y1)
            End Get
            Set(v As Point)
                X1 = v.X : Y1 = v.Y
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return New Point(X2, Y2)
            End Get
            Set(v As Point)
                X2 = v.X : Y2 = v.Y
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using p = MakePen()
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    ''' <summary>A rectangle at Location with Size, its border and, unless transparent, its fill.</summary>
    Public Class RectangleShape
        Inherits Shape
        Public Property Location As Point
        Public Property Size As Size = New Size(75, 23)
        Public Property FillColor As Color = Color.Transparent
        Public Property BackColor As Color = Color.Transparent
        Public Property BackStyle As Integer
        Public Property CornerRadius As Integer

        Public Sub New()
        End Sub

        Public Sub New(parent As ShapeContainer)
            Me.Parent = parent
        End Sub

        Public Property Left As Integer
            Get
                Return Location.X
            End Get
            Set(v As Integer)
                Location = New Point(v, Location.Y)
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return Location.Y
            End Get
            Set(v As Integer)
                Location = New Point(Location.X, v)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(v As Integer)
                Size = New Size(v, Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(v As Integer)
                Size = New Size(Size.Width, v)
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            Dim fill = If(BackStyle <> 0, BackColor, FillColor)
            If fill.A > 0 Then
                Using b As New SolidBrush(fill)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p = MakePen()
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s In shapes : Add(s) : Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.SetParent(Owner)
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).SetParent(Nothing)
            MyBase.RemoveItem(index)
            Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>A transparent control that draws its shapes.</summary>
    Public Class ShapeContainer
        Inherits UserControl

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace

Namespace LaMarvin.Windows.Forms

    ''' <summary>A colour box: shows Color; a click opens the colour dialog; ColorChanged follows every change.</summary>
    Public Class ColorPicker
        Inherits Control
        Private mColor As Color = Color.Black

        Public Event ColorChanged As EventHandler

        Public Sub New()
            Size = New Size(100, 21)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(v As Color)
                If v = mColor Then Return
                mColor = v
                Invalidate()
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r = ClientRectangle
            r.Inflate(-2, -2)
            Using b As New SolidBrush(mColor)
                e.Graphics.FillRectangle(b, r)
            End Using
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using d As New ColorDialog With {.Color = mColor, .FullOpen = True}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
    End Class

End Namespace

Namespace Com.Windows.Forms

    ''' <summary>A font box: shows the font's name and size in Text; a click opens the font dialog; ValueChanged follows changes.</summary>
    Public Class FontPicker
        Inherits Button
        Private mValue As Font = SystemFonts.DefaultFont

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Size = New Size(160, 23)
            TextAlign = ContentAlignment.MiddleLeft
            Text = Describe(mValue)
        End Sub

        Private Shared Function Describe(f As Font) As String
            Return If(f Is Nothing, "", f.Name & ", " & f.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt")
        End Function

        Public Property Value As Font
            Get
                Return mValue
            End Get
            Set(v As Font)
                If Object.Equals(v, mValue) Then Return
                mValue = v
                Text = Describe(v)
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using d As New FontDialog With {.Font = mValue, .ShowColor = False}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Value = d.Font
            End Using
        End Sub
    End Class

End Namespace
