Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Chooses how LED digits are drawn: a label over a drop-down list of the LEDTypeEnum members,
    ''' with a sample "8" in the chosen type right of them.
    ''' </summary>
    Public Class DigitTypeSelect
        Inherits OptionSelect

        ''' <summary>The members of LEDTypeEnum in the order of the list's items.</summary>
        Private Shared ReadOnly m_oSettings() As MD.LED.LEDTypeEnum = _
            DirectCast([Enum].GetValues(GetType(MD.LED.LEDTypeEnum)), MD.LED.LEDTypeEnum())

        Private WithEvents m_oList As New ComboBox
        Private m_oSample As New MD.LED.LEDNumber

        Private m_lDigitSize As Long = 40

        ''' <summary>Raised when the setting changes, by the user or from code.</summary>
        Public Event DigitTypeChanged(ByRef sender As DigitTypeSelect, ByVal NewSetting As MD.LED.LEDTypeEnum)

        Public Sub New()
            m_oList.DropDownStyle = ComboBoxStyle.DropDownList
            For Each lSetting As MD.LED.LEDTypeEnum In m_oSettings
                m_oList.Items.Add(lSetting.ToString)
            Next
            m_oSample.MaxValue = 9
            m_oSample.Text = "8"
            m_oSample.ForeColor = Color.Red
            m_oSample.BackColor = Color.Black
            m_oSample.TabStop = False
            m_oList.SelectedIndex = 0
            Controls.Add(m_oList)
            Controls.Add(m_oSample)
            DoLayout()
        End Sub

        ''' <summary>The digit type chosen in the list.</summary>
        Public Property DigitTypeSetting() As MD.LED.LEDTypeEnum
            Get
                Return m_oSettings(m_oList.SelectedIndex)
            End Get
            Set(ByVal value As MD.LED.LEDTypeEnum)
                m_oList.SelectedIndex = Array.IndexOf(m_oSettings, value)
            End Set
        End Property

        ''' <summary>The text above the list.</summary>
        Public Property DigitTypeLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The height of the sample digit.</summary>
        Public Property DigitSize() As Long
            Get
                Return m_lDigitSize
            End Get
            Set(ByVal value As Long)
                m_lDigitSize = value
                DoLayout()
            End Set
        End Property

        Private Sub m_oList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_oList.SelectedIndexChanged
            m_oSample.DigitType = DigitTypeSetting
            RaiseEvent DigitTypeChanged(Me, DigitTypeSetting)
        End Sub

        ''' <summary>
        ''' The label takes one line at the top with the list below it, both BoxWidth wide. The
        ''' sample is DigitSize high and about two thirds as wide, right of them.
        ''' </summary>
        Protected Overrides Sub DoLayout()
            Dim iLabelHeight As Integer = Font.Height + 3
            Dim iBoxWidth As Integer = CInt(m_lBoxWidth * m_oScale.Width)
            Dim iDigitSize As Integer = CInt(m_lDigitSize * m_oScale.Height)
            m_oLabel.SetBounds(0, 0, iBoxWidth, iLabelHeight)
            m_oList.SetBounds(0, iLabelHeight, iBoxWidth, m_oList.Height)
            m_oSample.SetBounds(iBoxWidth + 4, 0, iDigitSize * 2 \ 3, iDigitSize)
        End Sub

    End Class
End Namespace
