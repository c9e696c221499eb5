' A dice-rolling form that shows one to four dice picture boxes and gives each visible die a
' random face, either at once or as a short animation. NumofDice sets how many dice are shown and
' rolled, and setdice draws the faces. When AnimBox is checked, rollem starts a timer whose
' Elapsed handler rerolls on each tick, counting ticks in timesSet until the tenth tick sets the
' final faces and stops the timer.
Imports System.Timers

Public Class AutoDice
    Dim roll As Integer
    ''' <summary>
    ''' SynchronizingObject = Me raises Elapsed on the form's thread, so timedDice can change the
    ''' picture boxes directly; no Interval is set, so the timer ticks at its 100 ms default.
    ''' </summary>
    Dim t As New System.Timers.Timer With {.SynchronizingObject = Me}
    Dim timesSet As Integer

    ''' <summary>
    ''' This runs on every activation, so removing the handler before adding it keeps exactly one
    ''' subscription however often the form is reactivated.
    ''' </summary>
    Private Sub initalize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Randomize()
        timesSet = 1
        RemoveHandler t.Elapsed, AddressOf timedDice
        AddHandler t.Elapsed, AddressOf timedDice
    End Sub

    Public Function Rand(ByVal Low As Long, ByVal High As Long) As Long
        ' Rnd returns a value in [0, 1), so for 1 to 6 the product lies in [0, 6) and Int gives 0
        ' to 5; for example Rnd 0.5 gives Int(3) + 1 = 4.
        Rand = Int((High - Low + 1) * Rnd()) + Low
    End Function

    Private Sub timedDice(ByVal sender As Object, ByVal e As ElapsedEventArgs)
        ' Ticks 1 to 9 reroll; rollem then calls Start again while AnimBox stays checked, or rolls
        ' an extra time if it was unchecked mid-animation.
        If timesSet < 10 Then
            setdice()
            rollem()
            timesSet = timesSet + 1
        ElseIf timesSet = 10 Then
            setdice()
            t.Stop()
            timesSet = 1
        End If
    End Sub

    Private Sub rollem()
        If AnimBox.Checked = False Then
            setdice()
        ElseIf AnimBox.Checked = True Then
            t.Start()
            GC.KeepAlive(t)
        End If
    End Sub

    Public Sub setem(ByVal num As Short)
        Die1.Visible = False
        Die2.Visible = False
        Die3.Visible = False
        Die4.Visible = False
        ' The checks stack, so num 3 shows Die1 to Die3, Die4 shows only for exactly 4, and 0 or
        ' less hides every die.
        If num > 0 Then
            Die1.Visible = True
        End If
        If num > 1 Then
            Die2.Visible = True
        End If
        If num > 2 Then
            Die3.Visible = True
        End If
        If num = 4 Then
            Die4.Visible = True
        End If
    End Sub

    Private Sub AutoDice_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        t.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        rollem()
    End Sub

    Private Sub NumofDice_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumofDice.ValueChanged
        ' A die that becomes visible keeps its previous image until the next roll.
        setem(NumofDice.Value)
    End Sub

    Public Sub setdice()
        roll = Rand(1, 6)
        If roll = 1 Then
            Die1.Image = My.Resources.one
        ElseIf roll = 2 Then
            Die1.Image = My.Resources.two
        ElseIf roll = 3 Then
            Die1.Image = My.Resources.three
        ElseIf roll = 4 Then
            Die1.Image = My.Resources.four
        ElseIf roll = 5 Then
            Die1.Image = My.Resources.five
        ElseIf roll = 6 Then
            Die1.Image = My.Resources.six
        End If
        ' Die1 is always rolled; each later die is rolled only when the count exceeds its
        ' position, so hidden dice keep their old faces.
        If NumofDice.Value > 1 Then
            roll = Rand(1, 6)
            If roll = 1 Then
                Die2.Image = My.Resources.one
            ElseIf roll = 2 Then
                Die2.Image = My.Resources.two
            ElseIf roll = 3 Then
                Die2.Image = My.Resources.three
            ElseIf roll = 4 Then
                Die2.Image = My.Resources.four
            ElseIf roll = 5 Then
                Die2.Image = My.Resources.five
            ElseIf roll = 6 Then
                Die2.Image = My.Resources.six
            End If
        End If
        If NumofDice.Value > 2 Then
            roll = Rand(1, 6)
            If roll = 1 Then
                Die3.Image = My.Resources.one
            ElseIf roll = 2 Then
                Die3.Image = My.Resources.two
            ElseIf roll = 3 Then
                Die3.Image = My.Resources.three
            ElseIf roll = 4 Then
                Die3.Image = My.Resources.four
            ElseIf roll = 5 Then
                Die3.Image = My.Resources.five
            ElseIf roll = 6 Then
                Die3.Image = My.Resources.six
            End If
        End If
        If NumofDice.Value > 3 Then
            roll = Rand(1, 6)
            If roll = 1 Then
                Die4.Image = My.Resources.one
            ElseIf roll = 2 Then
                Die4.Image = My.Resources.two
            ElseIf roll = 3 Then
                Die4.Image = My.Resources.three
            ElseIf roll = 4 Then
                Die4.Image = My.Resources.four
            ElseIf roll = 5 Then
                Die4.Image = My.Resources.five
            ElseIf roll = 6 Then
                Die4.Image = My.Resources.six
            End If
        End If
    End Sub
End Class
