' Stand-in for Microsoft.VisualBasic.PowerPacks LineShape, Shape and ShapeContainer (not to be had here):
' a ShapeContainer is a control that draws the lines it holds, with only the members the program calls.

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Private mVisible As Boolean = True
        Private mBorderColor As Color = Color.Black
        Private mBorderWidth As Integer = 1
        Friend Container As ShapeContainer

        Public Property Name As String

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(value As Color)
                mBorderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(value As Integer)
                mBorderWidth = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Private mX1, mY1, mX2, mY2 As Integer

        Public Property X1 As Integer
            Get
                Return mX1
            End Get
            Set(value As Integer)
                mX1 = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return mY1
            End Get
            Set(value As Integer)
                mY1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return mX2
            End Get
            Set(value As Integer)
                mX2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return mY2
            End Get
            Set(value As Integer)
                mY2 = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' Always draws a plain solid line. The PowerPacks LineShape also takes a dash pattern from
        ''' its BorderStyle property, which this stub does not have.
        ''' </summary>
        Friend Overrides Sub Draw(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = Owner
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.Transparent
        End Sub

        ''' <summary>
        ''' Only paints the visible shapes. The PowerPacks ShapeContainer also passes mouse input to
        ''' its shapes, which raise Click and other events; here no input reaches the shapes and
        ''' they raise no events.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
