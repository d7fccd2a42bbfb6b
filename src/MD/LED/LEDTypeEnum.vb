Option Strict On
Option Explicit On

Namespace MD.LED
    ''' <summary>
    ''' How the LED displays draw their digits.
    ''' </summary>
    Public Enum LEDTypeEnum As Integer
        ''' <summary>Seven-segment digits drawn as polygons.</summary>
        Segments = 0
        ''' <summary>Digits drawn as text with the control's FontDigitFont.</summary>
        Font = 1
    End Enum
End Namespace
