''' <summary>
''' Closes with OK or Cancel as its DialogResult, and on load places itself with its top edge 8
''' pixels above the mouse pointer and centred horizontally on it, then clamps that point into the
''' bounds of the monitor under the pointer.
''' </summary>
Public Class WindowSizePos

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub WindowSizePos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim p As New Point
        p.X = MousePosition.X
        p.Y = MousePosition.Y
        ' With a dialog 300 pixels wide and the pointer at X 500, the left edge becomes 350.
        p.X = p.X - CInt(Me.Width / 2)
        p.Y = p.Y - 8

        Dim screenWidth As Integer
        Dim screenHeight As Integer
        ' Left and Top can be non-zero on secondary monitors, so every clamp below is measured
        ' from them rather than from zero.
        Dim screenBounds As Rectangle = Screen.FromPoint(MousePosition).Bounds
        screenWidth = screenBounds.Width
        screenHeight = screenBounds.Height

        p.X = Math.Max(screenBounds.Left, p.X)
        p.Y = Math.Max(screenBounds.Top, p.Y)

        ' Runs after the edge clamp, so it wins when the dialog exceeds the screen.
        p.X = Math.Min(screenBounds.Left + screenWidth - Me.Width, p.X)
        p.Y = Math.Min(screenBounds.Top + screenHeight - Me.Height, p.Y)

        Me.Location = p

    End Sub
End Class
