Option Strict On
Option Explicit On

Namespace MD.Timing
    ''' <summary>
    ''' A clock that moves with real time while it runs, counting up or down, and holds still while
    ''' it is stopped.
    ''' </summary>
    Public Class TimeKeeper

        Public Enum CountDirectionEnum As Integer
            Up = 0
            Down = 1
        End Enum

        ''' <summary>
        ''' The clock time at the moment the stopwatch was last started, set or stopped.
        ''' </summary>
        Private m_oBaseTime As TimeSpan = TimeSpan.Zero
        Private m_oWatch As New Stopwatch
        Private m_lDirection As CountDirectionEnum = CountDirectionEnum.Up

        ''' <summary>
        ''' The current time: the base time moved on by the real time elapsed since the clock was
        ''' started. Setting it while running goes on from the new value.
        ''' </summary>
        Public Property ClockTime() As TimeSpan
            Get
                If m_lDirection = CountDirectionEnum.Up Then
                    Return m_oBaseTime.Add(m_oWatch.Elapsed)
                Else
                    Return m_oBaseTime.Subtract(m_oWatch.Elapsed)
                End If
            End Get
            Set(ByVal value As TimeSpan)
                m_oBaseTime = value
                If m_oWatch.IsRunning Then m_oWatch.Restart() Else m_oWatch.Reset()
            End Set
        End Property

        Public Property Running() As Boolean
            Get
                Return m_oWatch.IsRunning
            End Get
            Set(ByVal value As Boolean)
                If value = m_oWatch.IsRunning Then Return
                ' The elapsed time is folded into the base time, so the clock keeps its place.
                m_oBaseTime = ClockTime
                m_oWatch.Reset()
                If value Then m_oWatch.Start()
            End Set
        End Property

        ''' <summary>
        ''' Changing the direction keeps the current time and goes on in the new direction.
        ''' </summary>
        Public Property Direction() As CountDirectionEnum
            Get
                Return m_lDirection
            End Get
            Set(ByVal value As CountDirectionEnum)
                ClockTime = ClockTime
                m_lDirection = value
            End Set
        End Property

    End Class
End Namespace
