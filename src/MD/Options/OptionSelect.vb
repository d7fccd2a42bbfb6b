Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' The base of the option editors: a control with a label, whose children DoLayout alone
    ''' places, on every resize, from the editor's design sizes times m_oScale. The scaling is done
    ''' by hand because Mono scales a form's controls by the font ratio and then their children
    ''' again, so children scaled automatically would be stretched twice.
    ''' </summary>
    Public MustInherit Class OptionSelect
        Inherits UserControl

        ''' <summary>The editor's label; each editor places it and has its own property for its text.</summary>
        Protected m_oLabel As New Label
        ''' <summary>How far the form's automatic scaling has stretched the design sizes.</summary>
        Protected m_oScale As New SizeF(1, 1)
        ''' <summary>Design width of the label, for the editors that place their boxes right of it.</summary>
        Protected m_lLabelWidth As Long = 100
        ''' <summary>Design width of the editor's box or list, for the editors that have one.</summary>
        Protected m_lBoxWidth As Long = 100

        Protected Sub New()
            Controls.Add(m_oLabel)
        End Sub

        ''' <summary>The width of the label; the box starts right after it.</summary>
        Public Property LabelWidth() As Long
            Get
                Return m_lLabelWidth
            End Get
            Set(ByVal value As Long)
                m_lLabelWidth = value
                DoLayout()
            End Set
        End Property

        ''' <summary>The width of the box or list.</summary>
        Public Property BoxWidth() As Long
            Get
                Return m_lBoxWidth
            End Get
            Set(ByVal value As Long)
                m_lBoxWidth = value
                DoLayout()
            End Set
        End Property

        ''' <summary>Places the children from the control's size and the scaled design sizes.</summary>
        Protected MustOverride Sub DoLayout()

        Protected Overrides ReadOnly Property ScaleChildren() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Keeps the factor of the size call: Mono calls this twice, once for the location.</summary>
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            If (specified And BoundsSpecified.Size) = BoundsSpecified.Size Then
                m_oScale = New SizeF(m_oScale.Width * factor.Width, m_oScale.Height * factor.Height)
            End If
            MyBase.ScaleControl(factor, specified)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            DoLayout()
        End Sub

    End Class
End Namespace
