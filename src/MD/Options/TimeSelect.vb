Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Edits a length of time: a label and up/down boxes for hours (only where MaxHours &gt; 0),
    ''' minutes and seconds, the seconds with SecondsDecimals decimals.
    ''' </summary>
    Public Class TimeSelect
        Inherits OptionSelect

        Private WithEvents m_oHours As New NumericUpDown
        Private WithEvents m_oMinutes As New NumericUpDown
        Private WithEvents m_oSeconds As New NumericUpDown

        Private m_lBoxWidthHours As Long = 40
        Private m_lBoxWidthMinutes As Long = 40
        Private m_lBoxWidthSeconds As Long = 40
        Private m_lMaxHours As Long = 0
        ''' <summary>
        ''' The time last set or entered. It is kept apart from the boxes, so limits set after it
        ''' (the designer sets properties in any order) show it again instead of cutting it down.
        ''' </summary>
        Private m_oTime As TimeSpan = TimeSpan.Zero
        ''' <summary>The time last reported by TimeChanged, so each change is raised once.</summary>
        Private m_oReported As TimeSpan = TimeSpan.Zero
        ''' <summary>True while the boxes are filled or limited from code, so their changes are not
        ''' taken as entries.</summary>
        Private m_bSetting As Boolean

        ''' <summary>Raised when Time changes, by the user or from code.</summary>
        Public Event TimeChanged(ByRef sender As TimeSelect, ByVal NewTime As TimeSpan)

        Public Sub New()
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft
            For Each oBox As NumericUpDown In New NumericUpDown() {m_oHours, m_oMinutes, m_oSeconds}
                ' The boxes keep window colours whatever ForeColor and BackColor the control has.
                oBox.ForeColor = SystemColors.WindowText
                oBox.BackColor = SystemColors.Window
                oBox.Maximum = 59
                Controls.Add(oBox)
            Next
            m_oHours.Maximum = 0
            m_oMinutes.Maximum = 99
            DoLayout()
        End Sub

        ''' <summary>The time shown in the boxes.</summary>
        Public Property Time() As TimeSpan
            Get
                Dim dSeconds As Decimal = m_oHours.Value * 3600D + m_oMinutes.Value * 60D + m_oSeconds.Value
                Return TimeSpan.FromTicks(CLng(dSeconds * TimeSpan.TicksPerSecond))
            End Get
            Set(ByVal value As TimeSpan)
                m_oTime = value
                ShowTime()
            End Set
        End Property

        ''' <summary>The text of the label left of the boxes.</summary>
        Public Property TimeLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The label's font.</summary>
        Public Property LabelFont() As Font
            Get
                Return m_oLabel.Font
            End Get
            Set(ByVal value As Font)
                m_oLabel.Font = value
            End Set
        End Property

        ''' <summary>The font of the boxes; their height follows it.</summary>
        Public Property TimeFont() As Font
            Get
                Return m_oMinutes.Font
            End Get
            Set(ByVal value As Font)
                m_oHours.Font = value
                m_oMinutes.Font = value
                m_oSeconds.Font = value
                DoLayout()
            End Set
        End Property

        Public Property BoxWidthHours() As Long
            Get
                Return m_lBoxWidthHours
            End Get
            Set(ByVal value As Long)
                m_lBoxWidthHours = value
                DoLayout()
            End Set
        End Property

        Public Property BoxWidthMinutes() As Long
            Get
                Return m_lBoxWidthMinutes
            End Get
            Set(ByVal value As Long)
                m_lBoxWidthMinutes = value
                DoLayout()
            End Set
        End Property

        Public Property BoxWidthSeconds() As Long
            Get
                Return m_lBoxWidthSeconds
            End Get
            Set(ByVal value As Long)
                m_lBoxWidthSeconds = value
                DoLayout()
            End Set
        End Property

        ''' <summary>The most hours; 0 hides the hours box and lets the minutes hold the hours.</summary>
        Public Property MaxHours() As Long
            Get
                Return m_lMaxHours
            End Get
            Set(ByVal value As Long)
                m_lMaxHours = value
                m_bSetting = True
                m_oHours.Maximum = value
                DoLayout()
                ShowTime()
            End Set
        End Property

        Public Property MaxMinutes() As Long
            Get
                Return CLng(m_oMinutes.Maximum)
            End Get
            Set(ByVal value As Long)
                m_bSetting = True
                m_oMinutes.Maximum = value
                ShowTime()
            End Set
        End Property

        Public Property MaxSeconds() As Decimal
            Get
                Return m_oSeconds.Maximum
            End Get
            Set(ByVal value As Decimal)
                m_bSetting = True
                m_oSeconds.Maximum = value
                ShowTime()
            End Set
        End Property

        ''' <summary>How many decimals the seconds box shows and takes.</summary>
        Public Property SecondsDecimals() As Integer
            Get
                Return m_oSeconds.DecimalPlaces
            End Get
            Set(ByVal value As Integer)
                m_oSeconds.DecimalPlaces = value
                ShowTime()
            End Set
        End Property

        Private Sub Box_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_oHours.ValueChanged, m_oMinutes.ValueChanged, m_oSeconds.ValueChanged
            If m_bSetting Then Return
            m_oTime = Time
            ReportChange()
        End Sub

        ''' <summary>
        ''' Fills the boxes from m_oTime, each kept within its limits: without an hours box the
        ''' minutes hold the hours too.
        ''' </summary>
        Private Sub ShowTime()
            m_bSetting = True
            Dim dSeconds As Decimal = CDec(m_oTime.Ticks) / TimeSpan.TicksPerSecond
            Dim lMinutes As Long = CLng(Math.Floor(dSeconds / 60D))
            m_oHours.Value = 0
            If m_lMaxHours > 0 Then
                m_oHours.Value = Clamp(lMinutes \ 60, m_oHours)
                lMinutes = lMinutes Mod 60
            End If
            m_oMinutes.Value = Clamp(lMinutes, m_oMinutes)
            m_oSeconds.Value = Clamp(Math.Round(dSeconds - Math.Floor(dSeconds / 60D) * 60D, m_oSeconds.DecimalPlaces), m_oSeconds)
            m_bSetting = False
            ReportChange()
        End Sub

        Private Sub ReportChange()
            Dim oTime As TimeSpan = Time
            If oTime = m_oReported Then Return
            m_oReported = oTime
            RaiseEvent TimeChanged(Me, oTime)
        End Sub

        Private Shared Function Clamp(ByVal Value As Decimal, ByVal Box As NumericUpDown) As Decimal
            Return Math.Min(Math.Max(Value, Box.Minimum), Box.Maximum)
        End Function

        ''' <summary>
        ''' The label fills the height; the boxes follow it left to right, centred vertically, the
        ''' hours box only where MaxHours &gt; 0.
        ''' </summary>
        Protected Overrides Sub DoLayout()
            Dim iLeft As Integer = CInt(m_lLabelWidth * m_oScale.Width)
            m_oLabel.SetBounds(0, 0, iLeft, Height)
            m_oHours.Visible = m_lMaxHours > 0
            If m_lMaxHours > 0 Then
                m_oHours.SetBounds(iLeft, Math.Max((Height - m_oHours.Height) \ 2, 0), CInt(m_lBoxWidthHours * m_oScale.Width), m_oHours.Height)
                iLeft += CInt(m_lBoxWidthHours * m_oScale.Width) + 4
            End If
            m_oMinutes.SetBounds(iLeft, Math.Max((Height - m_oMinutes.Height) \ 2, 0), CInt(m_lBoxWidthMinutes * m_oScale.Width), m_oMinutes.Height)
            iLeft += CInt(m_lBoxWidthMinutes * m_oScale.Width) + 4
            m_oSeconds.SetBounds(iLeft, Math.Max((Height - m_oSeconds.Height) \ 2, 0), CInt(m_lBoxWidthSeconds * m_oScale.Width), m_oSeconds.Height)
        End Sub

    End Class
End Namespace
