' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs shapes), which can't be
' had here. A ShapeContainer is a control that draws its oval, rectangle and line shapes; a shape
' repaints its container when a property changes. Only the members the forms use.
' Its window covers only the box around its visible shapes (placed by the Location the form gives
' it; the Size is not used), so controls beside it stay visible even when it is brought to the front.

Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ' Any value but Transparent is drawn as a solid fill.
    Public Enum FillStyle
        Solid = 0
        Transparent = 1
    End Enum

    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly mShapes As ShapeCollection
        ' Where the form puts the container; the shapes' coordinates are relative to it.
        Private mLocation As Point
        ' Top left of the window relative to mLocation.
        Private mOrigin As Point

        Public Sub New()
            mShapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            FitToShapes()
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return mShapes
            End Get
        End Property

        ' Called by the shapes after each change.
        Friend Sub ShapeChanged()
            FitToShapes()
            Invalidate()
        End Sub

        ' x and y place the window (which starts at mOrigin); the size follows the shapes.
        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            ' The form's x and y place the window's top left, so mOrigin is taken off to get back
            ' the container's own place. With mOrigin at (9,9), setting X to 9 leaves mLocation.X
            ' at 0. Reading Left and setting it back therefore does not move the shapes.
            If (specified And BoundsSpecified.X) <> 0 Then mLocation.X = x - mOrigin.X
            If (specified And BoundsSpecified.Y) <> 0 Then mLocation.Y = y - mOrigin.Y
            FitToShapes()
        End Sub

        ''' <summary>
        ''' Unlike the Power Packs container, which keeps the bounds the form gives it, the window
        ''' here is recomputed after each shape change as the union of the visible shapes' outer
        ''' bounds. For example, one visible shape at Location (10,10) with Size 75x23 and
        ''' BorderWidth 1 gives the box (9,9,77,25). With mLocation at (0,0), the window then sits
        ''' at (9,9), is 77x25, and mOrigin becomes (9,9). With no visible shape the box stays
        ''' empty, so the window shrinks to 0x0 at mLocation.
        ''' </summary>
        Private Sub FitToShapes()
            Dim box As Rectangle = Rectangle.Empty
            If mShapes Is Nothing Then Exit Sub ' still in the base constructor
            For Each s As Shape In mShapes
                If s.Visible Then box = If(box.IsEmpty, s.GetOuterBounds(), Rectangle.Union(box, s.GetOuterBounds()))
            Next
            mOrigin = box.Location
            MyBase.SetBoundsCore(mLocation.X + box.X, mLocation.Y + box.Y, box.Width, box.Height, BoundsSpecified.All)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            ' Shapes keep container coordinates, so the shift maps the window's top left to the
            ' corner of the box. The shape at (10,10) above is painted at (1,1) inside a window
            ' placed at (9,9).
            e.Graphics.TranslateTransform(-mOrigin.X, -mOrigin.Y)
            For Each s As Shape In mShapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub

    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly mOwner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            If item.Parent IsNot Nothing Then item.Parent.Shapes.Remove(item)
            MyBase.InsertItem(index, item)
            item.SetParent(mOwner)
            mOwner.ShapeChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As Shape = Me(index)
            MyBase.RemoveItem(index)
            item.SetParent(Nothing)
            mOwner.ShapeChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s As Shape In Me
                s.SetParent(Nothing)
            Next
            MyBase.ClearItems()
            mOwner.ShapeChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Shape)
            Me(index).SetParent(Nothing)
            MyBase.SetItem(index, item)
            item.SetParent(mOwner)
            mOwner.ShapeChanged()
        End Sub

    End Class

    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component

        Private mParent As ShapeContainer
        Private mVisible As Boolean = True
        Private mBorderColor As Color = SystemColors.WindowText
        Private mBorderStyle As DashStyle = DashStyle.Solid
        Private mBorderWidth As Integer = 1

        Public Property Name As String
        Public Property Tag As Object

        Public ReadOnly Property Parent As ShapeContainer
            Get
                Return mParent
            End Get
        End Property

        Friend Sub SetParent(ByVal container As ShapeContainer)
            mParent = container
        End Sub

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                mBorderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As DashStyle)
                mBorderStyle = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                mBorderWidth = value
                Changed()
            End Set
        End Property

        ''' <summary>Draws this shape above the other shapes of its container.</summary>
        Public Sub BringToFront()
            If mParent Is Nothing Then Exit Sub
            Dim container As ShapeContainer = mParent
            container.Shapes.Remove(Me)
            container.Shapes.Add(Me)
        End Sub

        Protected Sub Changed()
            If mParent IsNot Nothing Then mParent.ShapeChanged()
        End Sub

        Protected Function CreateBorderPen() As Pen
            Dim p As New Pen(mBorderColor, Math.Max(1, mBorderWidth))
            ' Custom has no dash pattern here; it is drawn solid.
            If mBorderStyle <> DashStyle.Custom Then p.DashStyle = mBorderStyle
            Return p
        End Function

        ''' <summary>Area the shape paints, border included.</summary>
        Friend MustOverride Function GetOuterBounds() As Rectangle

        Friend MustOverride Sub Draw(ByVal g As Graphics)

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso mParent IsNot Nothing Then mParent.Shapes.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public MustInherit Class SimpleShape
        Inherits Shape

        Private mLocation As Point
        Private mSize As Size = New Size(75, 23)
        Private mBackColor As Color = SystemColors.Control
        Private mBackStyle As BackStyle = BackStyle.Transparent
        Private mFillColor As Color = Color.Black
        Private mFillStyle As FillStyle = FillStyle.Transparent

        ' Kept for the designer code; the containers are not resized, so it moves nothing.
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left

        Public Property Location As Point
            Get
                Return mLocation
            End Get
            Set(ByVal value As Point)
                mLocation = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value
                Changed()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Changed()
            End Set
        End Property

        Public Property BackStyle As BackStyle
            Get
                Return mBackStyle
            End Get
            Set(ByVal value As BackStyle)
                mBackStyle = value
                Changed()
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return mFillColor
            End Get
            Set(ByVal value As Color)
                mFillColor = value
                Changed()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return mFillStyle
            End Get
            Set(ByVal value As FillStyle)
                mFillStyle = value
                Changed()
            End Set
        End Property

        Friend Overrides Function GetOuterBounds() As Rectangle
            Dim r As New Rectangle(mLocation, mSize)
            r.Inflate(BorderWidth, BorderWidth)
            Return r
        End Function

        ' The outline within Location and Size.
        Protected MustOverride Function CreatePath(ByVal r As Rectangle) As GraphicsPath

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using path As GraphicsPath = CreatePath(New Rectangle(mLocation.X, mLocation.Y, mSize.Width - 1, mSize.Height - 1))
                If mBackStyle <> BackStyle.Transparent Then
                    Using b As New SolidBrush(mBackColor)
                        g.FillPath(b, path)
                    End Using
                End If
                If mFillStyle <> FillStyle.Transparent Then
                    Using b As New SolidBrush(mFillColor)
                        g.FillPath(b, path)
                    End Using
                End If
                If BorderWidth > 0 Then
                    Using p As Pen = CreateBorderPen()
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub

    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Protected Overrides Function CreatePath(ByVal r As Rectangle) As GraphicsPath
            Dim path As New GraphicsPath()
            path.AddEllipse(r)
            Return path
        End Function

    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Private mCornerRadius As Integer

        Public Property CornerRadius As Integer
            Get
                Return mCornerRadius
            End Get
            Set(ByVal value As Integer)
                mCornerRadius = value
                Changed()
            End Set
        End Property

        Protected Overrides Function CreatePath(ByVal r As Rectangle) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim d As Integer = Math.Min(2 * mCornerRadius, Math.Min(r.Width, r.Height))
            If d <= 0 Then
                path.AddRectangle(r)
            Else
                path.AddArc(r.X, r.Y, d, d, 180, 90)
                path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
            End If
            Return path
        End Function

    End Class

    Public Class LineShape
        Inherits Shape

        Private mX1, mY1, mX2, mY2 As Integer

        Public Property X1 As Integer
            Get
                Return mX1
            End Get
            Set(ByVal value As Integer)
                mX1 = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return mY1
            End Get
            Set(ByVal value As Integer)
                mY1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return mX2
            End Get
            Set(ByVal value As Integer)
                mX2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return mY2
            End Get
            Set(ByVal value As Integer)
                mY2 = value
                Changed()
            End Set
        End Property

        Friend Overrides Function GetOuterBounds() As Rectangle
            Dim r As Rectangle = Rectangle.FromLTRB(Math.Min(mX1, mX2), Math.Min(mY1, mY2), Math.Max(mX1, mX2) + 1, Math.Max(mY1, mY2) + 1)
            r.Inflate(BorderWidth, BorderWidth)
            Return r
        End Function

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As Pen = CreateBorderPen()
                g.DrawLine(p, mX1, mY1, mX2, mY2)
            End Using
        End Sub

    End Class

End Namespace
