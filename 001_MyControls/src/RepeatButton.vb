Public Class RepeatButton
    Inherits System.Windows.Forms.Button

    Public Timer As System.Windows.Forms.Timer

    Public Sub New()
        Timer = New System.Windows.Forms.Timer
        AddHandler Timer.Tick, AddressOf OnTimer
        Timer.Enabled = False
        Interval = 300
    End Sub

    Public Property Interval() As Integer
        Get
            Return Timer.Interval
        End Get
        Set(ByVal value As Integer)
            Timer.Interval = value
        End Set
    End Property

    Private Sub OnTimer(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Raises Click for each tick while held.
        MyBase.OnClick(System.EventArgs.Empty)
        ' After the first repeat, the timer switches to 50 ms so holding keeps firing quickly.
        Timer.Interval = 50
    End Sub

    Private Sub RepeatButton_MouseDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Timer.Enabled = True
    End Sub

    Private Sub RepeatButton_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Timer.Enabled = False
        ' Sets the initial delay for the next press to 500 ms, replacing any value set through
        ' Interval.
        Timer.Interval = 500
    End Sub

End Class
