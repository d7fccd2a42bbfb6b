Option Strict On
Option Explicit On

Namespace MD.LED
    ''' <summary>
    ''' An LED number display: Text is shown right-aligned in as many digits as MaxValue has.
    ''' </summary>
    ''' <remarks>Digits 0-9 are lit, "-" lights the middle segment, anything else (and unused
    ''' places) stays blank. A Text longer than the digits shows its rightmost characters.</remarks>
    Public Class LEDNumber
        Inherits LEDDisplay

        Private m_lMaxValue As Long = 99

        ''' <summary>The largest value to show; its number of decimal digits is the digit count.</summary>
        Public Property MaxValue() As Long
            Get
                Return m_lMaxValue
            End Get
            Set(ByVal value As Long)
                m_lMaxValue = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Draws Text right-aligned in the digits.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim iDigits As Integer = CStr(Math.Abs(m_lMaxValue)).Length
            PaintGroups(e.Graphics, New String() {Strings.Right(Text, iDigits).PadLeft(iDigits)}, New Char() {}, 0, ForeColor)
        End Sub

    End Class
End Namespace
