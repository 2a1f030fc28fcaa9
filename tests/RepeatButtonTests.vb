Public Class RepeatButtonTests

    ' Raises the mouse events the way a held left button does.
    Private Class HeldButton
        Inherits MyControls.RepeatButton
        Public Sub Press()
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        End Sub
        Public Sub Release()
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        End Sub
    End Class

    <Fact>
    Public Sub ClickRepeatsWhileHeldAndStopsOnRelease()
        Using b As New HeldButton
            Dim clicks As Integer = 0
            AddHandler b.Click, Sub(s, e) clicks += 1
            b.Press()
            Pump(700)
            Assert.True(clicks >= 3, "clicks while held: " & clicks)
            b.Release()
            Dim afterRelease As Integer = clicks
            Pump(300)
            Assert.Equal(afterRelease, clicks)
            ' The next press waits the initial delay set through Interval again.
            Assert.Equal(300, b.Interval)
        End Using
    End Sub

End Class
