' Stand-in for the shape controls of Microsoft.VisualBasic.PowerPacks, which cannot be had here:
' no package registry serves that library. It holds only what the forms use: rectangles with a
' (rounded) border, drawn by a ShapeContainer control behind the form's other controls.
Option Strict On
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' A shape drawn by its ShapeContainer. Changing how it looks repaints the container.
    ''' </summary>
    Public MustInherit Class Shape

        Private m_sName As String = ""
        Private m_oLocation As Point
        Private m_oSize As New Size(75, 23)
        Private m_oBorderColor As Color = Color.Black
        Private m_lBorderWidth As Integer = 1
        Private m_oSelectionColor As Color = Color.Transparent

        ''' <summary>
        ''' The container that draws this shape; set when the shape is added to its Shapes.
        ''' </summary>
        Friend m_oParent As ShapeContainer

        ''' <summary>
        ''' Declared so forms can handle it; shapes take no focus, so it is never raised.
        ''' </summary>
        Public Event Enter As EventHandler

        ''' <summary>
        ''' Declared so forms can handle it; shapes take no keys, so it is never raised.
        ''' </summary>
        Public Event PreviewKeyDown As PreviewKeyDownEventHandler

        ''' <summary>The designer's name of the shape.</summary>
        Public Property Name() As String
            Get
                Return m_sName
            End Get
            Set(ByVal value As String)
                m_sName = value
            End Set
        End Property

        ''' <summary>Top left corner, in the container's client coordinates.</summary>
        Public Property Location() As Point
            Get
                Return m_oLocation
            End Get
            Set(ByVal value As Point)
                m_oLocation = value
                Repaint()
            End Set
        End Property

        ''' <summary>Width and height of the shape's bounds.</summary>
        Public Property Size() As Size
            Get
                Return m_oSize
            End Get
            Set(ByVal value As Size)
                m_oSize = value
                Repaint()
            End Set
        End Property

        ''' <summary>Colour of the border line.</summary>
        Public Property BorderColor() As Color
            Get
                Return m_oBorderColor
            End Get
            Set(ByVal value As Color)
                m_oBorderColor = value
                Repaint()
            End Set
        End Property

        ''' <summary>Thickness of the border line in pixels, drawn inside the bounds.</summary>
        Public Property BorderWidth() As Integer
            Get
                Return m_lBorderWidth
            End Get
            Set(ByVal value As Integer)
                m_lBorderWidth = value
                Repaint()
            End Set
        End Property

        ''' <summary>Kept for the designer; shapes cannot be selected here, so it is not drawn.</summary>
        Public Property SelectionColor() As Color
            Get
                Return m_oSelectionColor
            End Get
            Set(ByVal value As Color)
                m_oSelectionColor = value
            End Set
        End Property

        ''' <summary>Draws the shape on the container's surface.</summary>
        Friend MustOverride Sub Draw(ByVal g As Graphics)

        ''' <summary>Asks the container to draw again after a change.</summary>
        Protected Sub Repaint()
            If m_oParent IsNot Nothing Then m_oParent.Invalidate()
        End Sub

    End Class

    ''' <summary>
    ''' A rectangle outline, with rounded corners when CornerRadius is above 0.
    ''' </summary>
    Public Class RectangleShape
        Inherits Shape

        Private m_lCornerRadius As Integer

        ''' <summary>Radius of the rounded corners in pixels; 0 gives square corners.</summary>
        Public Property CornerRadius() As Integer
            Get
                Return m_lCornerRadius
            End Get
            Set(ByVal value As Integer)
                m_lCornerRadius = value
                Repaint()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If BorderWidth <= 0 Then Exit Sub
            ' The pen is centred on the outline, so the outline is moved in by half the width to
            ' keep the whole line inside the bounds.
            Dim fHalf As Single = BorderWidth / 2.0F
            Dim oRect As New RectangleF(Location.X + fHalf, Location.Y + fHalf, Size.Width - BorderWidth, Size.Height - BorderWidth)
            If oRect.Width <= 0 OrElse oRect.Height <= 0 Then Exit Sub

            Using oPen As New Pen(BorderColor, BorderWidth)
                If CornerRadius <= 0 Then
                    g.DrawRectangle(oPen, oRect.X, oRect.Y, oRect.Width, oRect.Height)
                Else
                    Dim fDiameter As Single = Math.Min(2.0F * CornerRadius, Math.Min(oRect.Width, oRect.Height))
                    Using oPath As New GraphicsPath
                        oPath.AddArc(oRect.Left, oRect.Top, fDiameter, fDiameter, 180, 90)
                        oPath.AddArc(oRect.Right - fDiameter, oRect.Top, fDiameter, fDiameter, 270, 90)
                        oPath.AddArc(oRect.Right - fDiameter, oRect.Bottom - fDiameter, fDiameter, fDiameter, 0, 90)
                        oPath.AddArc(oRect.Left, oRect.Bottom - fDiameter, fDiameter, fDiameter, 90, 90)
                        oPath.CloseFigure()
                        g.DrawPath(oPen, oPath)
                    End Using
                End If
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' The shapes of one ShapeContainer. Adding a shape ties it to the container.
    ''' </summary>
    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private m_oOwner As ShapeContainer

        Friend Sub New(ByVal Owner As ShapeContainer)
            m_oOwner = Owner
        End Sub

        ''' <summary>Adds all the given shapes, as the designer does.</summary>
        Public Sub AddRange(ByVal Shapes() As Shape)
            For Each oShape As Shape In Shapes
                Add(oShape)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.m_oParent = m_oOwner
            m_oOwner.Invalidate()
        End Sub

    End Class

    ''' <summary>
    ''' A control that draws its shapes on the parent's background colour. The designer adds it
    ''' last, so it lies behind the form's other controls. It never takes focus.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private m_oShapes As ShapeCollection

        Public Sub New()
            m_oShapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            TabStop = False
        End Sub

        ''' <summary>The shapes drawn by this container, in drawing order.</summary>
        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return m_oShapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each oShape As Shape In m_oShapes
                oShape.Draw(e.Graphics)
            Next
        End Sub

    End Class

End Namespace
