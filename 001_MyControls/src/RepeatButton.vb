''' <summary>
''' Makes a button that repeats its click while the mouse is held: MouseDown starts a timer, each
''' tick raises the base click, and MouseUp stops the timer and restores the initial delay kept in
''' _interval.
''' </summary>
Public Class RepeatButton
    Inherits System.Windows.Forms.Button

    Public Timer As System.Windows.Forms.Timer
    Private _interval As Integer

    Public Sub New()
        Timer = New System.Windows.Forms.Timer
        AddHandler Timer.Tick, AddressOf OnTimer
        Timer.Enabled = False
        Interval = 300
    End Sub

    Public Property Interval() As Integer
        Get
            ' While a press is repeating, this reads the 50 ms repeat rate, not the stored delay.
            Return Timer.Interval
        End Get
        Set(ByVal value As Integer)
            ' OnTimer overwrites Timer.Interval, so the initial delay is kept separately here.
            _interval = value
            Timer.Interval = value
        End Set
    End Property

    Private Sub OnTimer(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.OnClick(System.EventArgs.Empty)
        ' With the default of 300, the first repeat comes 300 ms after the press and later ones
        ' every 50 ms.
        Timer.Interval = 50
    End Sub

    Private Sub RepeatButton_MouseDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Timer.Enabled = True
    End Sub

    Private Sub RepeatButton_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Timer.Enabled = False
        ' Restores the initial delay for the next press to the value set through
        ' Interval.
        Timer.Interval = _interval
    End Sub

End Class
