' Dialog that closes with OK and, on load, places itself around the mouse pointer while staying
' within the primary screen.
Imports System.Windows.Forms
Public Class GainOffset

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub GainOffset_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Location As Drawing.Point
        Location = New Drawing.Point

        Location.X = MousePosition.X
        Location.Y = MousePosition.Y

        ' Centre the form horizontally on the pointer and put its top 8 pixels above it: pointer X
        ' 500 and width 300 give X 350.
        Location.X -= CInt(Me.Width / 2)
        Location.Y -= 8

        Dim width As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim height As Integer = Screen.PrimaryScreen.Bounds.Height

        Location.X = Math.Max(0, Location.X)
        Location.Y = Math.Max(0, Location.Y)

        ' This runs after the zero clamp, so a form wider than the screen ends at a negative X.
        Location.X = Math.Min(width - Me.Width, Location.X)
        Location.Y = Math.Min(height - Me.Height, Location.Y)

        Me.Location = Location
    End Sub

End Class
