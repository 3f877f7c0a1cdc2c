' Stand-in for Microsoft.VisualBasic.PowerPacks, which no registry serves here: the shapes that the
' chart window draws, with only the members that the program calls.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Only Transparent is declared in this stub; the library's FillStyle also has Solid and a set
    ''' of hatch patterns.
    ''' </summary>
    Public Enum FillStyle
        Transparent
    End Enum

    ''' <summary>
    ''' Only None and ForwardDiagonal are declared in this stub; the library's enumeration also has
    ''' Horizontal, Vertical, Central and BackwardDiagonal.
    ''' </summary>
    Public Enum FillGradientStyle
        None
        ForwardDiagonal
    End Enum

    ''' <summary>
    ''' Draws its shapes over its parent through the parent's Paint event. The container itself stays
    ''' hidden, so that the mouse reaches the parent at the parent's own coordinates.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then AddHandler Parent.Paint, AddressOf PaintShapes
        End Sub

        Private Sub PaintShapes(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub

        Friend Sub Redraw()
            If Parent IsNot Nothing Then Parent.Refresh()
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes() As Shape)
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = owner
            owner.Redraw()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            owner.Redraw()
        End Sub
    End Class

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private mBorderColor As Color = Color.Black
        Private mBorderWidth As Integer = 1
        Private mBorderStyle As DashStyle = DashStyle.Solid

        Public Property Name As String
        ''' <summary>
        ''' In this stub, Enabled is only stored and changes nothing, whereas in the library a
        ''' disabled shape does not respond to the user.
        ''' </summary>
        Public Property Enabled As Boolean = True

        Public Property BorderColor() As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                mBorderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                mBorderWidth = value
                Changed()
            End Set
        End Property

        Public Property BorderStyle() As DashStyle
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As DashStyle)
                mBorderStyle = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Redraw()
        End Sub

        Protected Function NewPen() As Pen
            Return New Pen(BorderColor, BorderWidth) With {.DashStyle = BorderStyle}
        End Function

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Private mX1, mY1, mX2, mY2 As Integer

        Public Property X1() As Integer
            Get
                Return mX1
            End Get
            Set(ByVal value As Integer)
                mX1 = value
                Changed()
            End Set
        End Property

        Public Property Y1() As Integer
            Get
                Return mY1
            End Get
            Set(ByVal value As Integer)
                mY1 = value
                Changed()
            End Set
        End Property

        Public Property X2() As Integer
            Get
                Return mX2
            End Get
            Set(ByVal value As Integer)
                mX2 = value
                Changed()
            End Set
        End Property

        Public Property Y2() As Integer
            Get
                Return mY2
            End Get
            Set(ByVal value As Integer)
                mY2 = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As Pen = NewPen()
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A shape in a bounding rectangle. The fill is drawn only with a gradient style, from FillColor
    ''' to FillGradientColor; FillStyle.Transparent leaves the inside clear.
    ''' </summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private mBounds As Rectangle
        Private mFillColor As Color = Color.Transparent
        Private mFillGradientColor As Color = Color.Transparent
        Private mFillGradientStyle As FillGradientStyle = FillGradientStyle.None

        ''' <summary>
        ''' In this stub, FillStyle is stored but never read when drawing, and setting it does not
        ''' repaint; in the library, the fill depends on it.
        ''' </summary>
        Public Property FillStyle As FillStyle = FillStyle.Transparent

        Public Sub SetBounds(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
            mBounds = New Rectangle(x, y, width, height)
            Changed()
        End Sub

        Public Property Location() As Point
            Get
                Return mBounds.Location
            End Get
            Set(ByVal value As Point)
                SetBounds(value.X, value.Y, mBounds.Width, mBounds.Height)
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return mBounds.Size
            End Get
            Set(ByVal value As Size)
                SetBounds(mBounds.X, mBounds.Y, value.Width, value.Height)
            End Set
        End Property

        Public Property FillColor() As Color
            Get
                Return mFillColor
            End Get
            Set(ByVal value As Color)
                mFillColor = value
                Changed()
            End Set
        End Property

        Public Property FillGradientColor() As Color
            Get
                Return mFillGradientColor
            End Get
            Set(ByVal value As Color)
                mFillGradientColor = value
                Changed()
            End Set
        End Property

        Public Property FillGradientStyle() As FillGradientStyle
            Get
                Return mFillGradientStyle
            End Get
            Set(ByVal value As FillGradientStyle)
                mFillGradientStyle = value
                Changed()
            End Set
        End Property

        Protected MustOverride Sub AddFigure(ByVal path As GraphicsPath, ByVal bounds As Rectangle)

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using path As New GraphicsPath(), p As Pen = NewPen()
                AddFigure(path, mBounds)
                If FillGradientStyle = FillGradientStyle.ForwardDiagonal Then
                    Using b As New LinearGradientBrush(mBounds, FillColor, FillGradientColor, LinearGradientMode.ForwardDiagonal)
                        g.FillPath(b, path)
                    End Using
                End If
                g.DrawPath(p, path)
            End Using
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Protected Overrides Sub AddFigure(ByVal path As GraphicsPath, ByVal bounds As Rectangle)
            path.AddEllipse(bounds)
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Protected Overrides Sub AddFigure(ByVal path As GraphicsPath, ByVal bounds As Rectangle)
            path.AddRectangle(bounds)
        End Sub
    End Class
End Namespace
