Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Chooses whether a clock counts up or down: a label and a drop-down list "Up"/"Down".
    ''' </summary>
    Public Class ClockDirectionSelect
        Inherits OptionSelect

        ''' <summary>The settings in the order of the list's items.</summary>
        Private Shared ReadOnly m_oSettings() As MD.Timing.TimeKeeper.CountDirectionEnum = _
            {MD.Timing.TimeKeeper.CountDirectionEnum.Up, MD.Timing.TimeKeeper.CountDirectionEnum.Down}

        Private WithEvents m_oList As New ComboBox

        ''' <summary>Raised when the setting changes, by the user or from code.</summary>
        Public Event ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As MD.Timing.TimeKeeper.CountDirectionEnum)

        Public Sub New()
            m_lBoxWidth = 70
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft
            m_oList.DropDownStyle = ComboBoxStyle.DropDownList
            m_oList.Items.AddRange(New Object() {"Up", "Down"})
            m_oList.SelectedIndex = 0
            Controls.Add(m_oList)
            DoLayout()
        End Sub

        ''' <summary>The direction chosen in the list.</summary>
        Public Property ClockDirectionSetting() As MD.Timing.TimeKeeper.CountDirectionEnum
            Get
                Return m_oSettings(m_oList.SelectedIndex)
            End Get
            Set(ByVal value As MD.Timing.TimeKeeper.CountDirectionEnum)
                m_oList.SelectedIndex = Array.IndexOf(m_oSettings, value)
            End Set
        End Property

        ''' <summary>The text of the label left of the list.</summary>
        Public Property ClockDirectionLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        Private Sub m_oList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_oList.SelectedIndexChanged
            RaiseEvent ClockDirectionChanged(Me, ClockDirectionSetting)
        End Sub

        Protected Overrides Sub DoLayout()
            Dim iLabelWidth As Integer = CInt(m_lLabelWidth * m_oScale.Width)
            m_oLabel.SetBounds(0, 0, iLabelWidth, Height)
            m_oList.SetBounds(iLabelWidth, Math.Max((Height - m_oList.Height) \ 2, 0), CInt(m_lBoxWidth * m_oScale.Width), m_oList.Height)
        End Sub

    End Class
End Namespace
