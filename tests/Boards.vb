Imports System.Reflection
Imports Soccer_Scoreboard_Pro

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's windows as the program does, and works them as a user would.
''' </summary>
Friend Module Boards

    ''' <summary>
    ''' A fresh scoreboard, shown and loaded, with its control screen shown beside it, as it is
    ''' behind the licence check.
    ''' </summary>
    Function NewScoreboard() As frmScoreboard
        My.MyProject.Forms.frmScoreboard = Nothing
        My.MyProject.Forms.frmController = Nothing
        Dim oBoard As frmScoreboard = My.MyProject.Forms.frmScoreboard
        oBoard.Show()
        My.MyProject.Forms.frmController.Show()
        Application.DoEvents()
        Return oBoard
    End Function

    Function Controller() As frmController
        Return My.MyProject.Forms.frmController
    End Function

    ''' <summary>Lets the windows run, their timers included, for the given time.</summary>
    Sub Pump(ByVal Milliseconds As Integer)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While oWatch.ElapsedMilliseconds < Milliseconds
    End Sub

    ''' <summary>Presses and releases a key on the scoreboard.</summary>
    Sub Press(ByVal Board As frmScoreboard, ByVal Key As Keys)
        Board.frmScoreboard_KeyDown(Board, New KeyEventArgs(Key))
        Board.frmScoreboard_KeyUp(Board, New KeyEventArgs(Key))
    End Sub

    ''' <summary>Types keys on a control, as its KeyDown listeners receive them.</summary>
    Sub TypeOn(ByVal Target As Control, ByVal ParamArray KeysTyped() As Keys)
        Dim oOnKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each lKey As Keys In KeysTyped
            oOnKeyDown.Invoke(Target, New Object() {New KeyEventArgs(lKey)})
        Next
    End Sub

    ''' <summary>
    ''' Runs Action, which opens a modal dialog, and answers the dialog by clicking the button whose
    ''' text is Answer once the dialog is up.
    ''' </summary>
    Sub Answer(ByVal Answer As String, ByVal Action As Action)
        Dim oTimer As New Timer With {.Interval = 100}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.Modal Then
                                            For Each oButton As Button In AllButtons(oForm)
                                                If oButton.Text.Replace("&", "") = Answer Then
                                                    oTimer.Stop()
                                                    oButton.PerformClick()
                                                    Exit Sub
                                                End If
                                            Next
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Action()
        oTimer.Dispose()
    End Sub

    Private Function AllButtons(ByVal Parent As Control) As List(Of Button)
        Dim oButtons As New List(Of Button)
        For Each oChild As Control In Parent.Controls
            If TypeOf oChild Is Button Then oButtons.Add(CType(oChild, Button))
            oButtons.AddRange(AllButtons(oChild))
        Next
        Return oButtons
    End Function

End Module
