' Stand-in for the Visual Basic PowerPacks shapes (ShapeContainer, Shape, RectangleShape, LineShape),
' which can't be had here. The ShapeContainer is a hidden, zero-size control on its parent that
' draws its shapes in the parent's Paint event and hit-tests the parent's mouse for them, so the
' parent's own mouse handlers still get the mouse everywhere.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection
        Private host As Control

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Visible = False
        End Sub

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            MyBase.SetBoundsCore(0, 0, 0, 0, specified)
        End Sub

        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If host IsNot Nothing Then
                RemoveHandler host.Paint, AddressOf HostPaint
                RemoveHandler host.MouseClick, AddressOf HostClick
                RemoveHandler host.MouseMove, AddressOf HostMove
            End If
            host = Parent
            If host IsNot Nothing Then
                AddHandler host.Paint, AddressOf HostPaint
                AddHandler host.MouseClick, AddressOf HostClick
                AddHandler host.MouseMove, AddressOf HostMove
                host.Invalidate()
            End If
        End Sub

        Friend Sub Redraw(ByVal area As Rectangle)
            If host IsNot Nothing Then
                area.Inflate(2, 2)
                host.Invalidate(area)
            End If
        End Sub

        Private Sub HostPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each s As Shape In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub

        Private Function HitShape(ByVal p As Point) As Shape
            For i As Integer = Shapes.Count - 1 To 0 Step -1
                If Shapes(i).Visible AndAlso Shapes(i).Bounds.Contains(p) Then Return Shapes(i)
            Next
            Return Nothing
        End Function

        Private Sub HostClick(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim s As Shape = HitShape(e.Location)
            If s IsNot Nothing Then s.RaiseClick()
        End Sub

        Private Sub HostMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim s As Shape = HitShape(e.Location)
            If s IsNot Nothing Then s.RaiseMouseMove(e)
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = owner
            item.Changed()
        End Sub
    End Class

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private shown As Boolean = True
        Private lastArea As Rectangle

        Public Property Name As String
        ''' <summary>
        ''' Stored but never applied, so the pointer does not change over the shape. In PowerPacks,
        ''' a shape's Cursor shows while the mouse is over it.
        ''' </summary>
        Public Property Cursor As Cursor

        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(ByVal value As Boolean)
                shown = value
                Changed()
            End Set
        End Property

        Public Event Click As EventHandler
        Public Event MouseMove As MouseEventHandler

        ' The area the shape covers on the parent, with a positive width and height.
        Friend MustOverride ReadOnly Property Bounds As Rectangle
        Friend MustOverride Sub Draw(ByVal g As Graphics)

        ' Redraws the parent where the shape was and where it is now.
        Friend Sub Changed()
            If Container Is Nothing Then Return
            Dim area As Rectangle = Bounds
            Container.Redraw(Rectangle.Union(lastArea, area))
            lastArea = area
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseMouseMove(ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private r As New Rectangle(0, 0, 75, 23)

        ' Transparent by default, as in PowerPacks; a BackColor set by the program fills the shape.
        Public Property BackColor As Color = Color.Transparent

        Public Property Location As Point
            Get
                Return r.Location
            End Get
            Set(ByVal value As Point)
                r.Location = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return r.Size
            End Get
            Set(ByVal value As Size)
                r.Size = value
                Changed()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return r.X
            End Get
            Set(ByVal value As Integer)
                r.X = value
                Changed()
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return r.Y
            End Get
            Set(ByVal value As Integer)
                r.Y = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return r.Width
            End Get
            Set(ByVal value As Integer)
                r.Width = value
                Changed()
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return r.Height
            End Get
            Set(ByVal value As Integer)
                r.Height = value
                Changed()
            End Set
        End Property

        Friend Overrides ReadOnly Property Bounds As Rectangle
            Get
                Return Rectangle.FromLTRB(Math.Min(r.Left, r.Right), Math.Min(r.Top, r.Bottom), Math.Max(r.Left, r.Right), Math.Max(r.Top, r.Bottom))
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Dim b As Rectangle = Bounds
            If BackColor.A > 0 Then
                Using br As New SolidBrush(BackColor)
                    g.FillRectangle(br, b)
                End Using
            End If
            ' The border is always a one-pixel black line. PowerPacks shapes take their border
            ' color, width and style from their own properties.
            g.DrawRectangle(Pens.Black, b)
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Private p1, p2 As Point

        Public Property X1 As Integer
            Get
                Return p1.X
            End Get
            Set(ByVal value As Integer)
                p1.X = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return p1.Y
            End Get
            Set(ByVal value As Integer)
                p1.Y = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return p2.X
            End Get
            Set(ByVal value As Integer)
                p2.X = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return p2.Y
            End Get
            Set(ByVal value As Integer)
                p2.Y = value
                Changed()
            End Set
        End Property

        Friend Overrides ReadOnly Property Bounds As Rectangle
            Get
                Return Rectangle.FromLTRB(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), Math.Max(p1.X, p2.X) + 1, Math.Max(p1.Y, p2.Y) + 1)
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            g.DrawLine(Pens.Black, p1, p2)
        End Sub
    End Class

End Namespace
