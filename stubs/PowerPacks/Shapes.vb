' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had here: only the members
' that the programs' designer files and Form1_Load use, so that the group boxes' separator lines
' are drawn.

''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
Public MustInherit Class Shape
    Public Property Name As String
    Friend Parent As ShapeContainer

    Friend MustOverride Sub Draw(ByVal g As Graphics)

    Protected Sub Changed()
        If Parent IsNot Nothing Then Parent.Invalidate()
    End Sub
End Class

''' <summary>A straight line from (X1, Y1) to (X2, Y2) in its container's coordinates.</summary>
Public Class LineShape
    Inherits Shape
    Private _x1, _y1, _x2, _y2 As Integer

    Public Property X1 As Integer
        Get
            Return _x1
        End Get
        Set(ByVal value As Integer)
            _x1 = value
            Changed()
        End Set
    End Property

    Public Property Y1 As Integer
        Get
            Return _y1
        End Get
        Set(ByVal value As Integer)
            _y1 = value
            Changed()
        End Set
    End Property

    Public Property X2 As Integer
        Get
            Return _x2
        End Get
        Set(ByVal value As Integer)
            _x2 = value
            Changed()
        End Set
    End Property

    Public Property Y2 As Integer
        Get
            Return _y2
        End Get
        Set(ByVal value As Integer)
            _y2 = value
            Changed()
        End Set
    End Property

    Friend Overrides Sub Draw(ByVal g As Graphics)
        g.DrawLine(Pens.Black, _x1, _y1, _x2, _y2)
    End Sub
End Class

''' <summary>The shapes of one ShapeContainer.</summary>
Public Class ShapeCollection
    Private ReadOnly owner As ShapeContainer
    Friend ReadOnly Items As New List(Of Shape)

    Friend Sub New(ByVal container As ShapeContainer)
        owner = container
    End Sub

    Public Sub AddRange(ByVal shapes As Shape())
        For Each s As Shape In shapes
            s.Parent = owner
            Items.Add(s)
        Next
        owner.Invalidate()
    End Sub
End Class

''' <summary>
''' A transparent control that paints its shapes. The designer adds it to its group box last, so
''' it lies behind the box's other controls.
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        BackColor = Color.Transparent
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In Shapes.Items
            s.Draw(e.Graphics)
        Next
    End Sub
End Class
