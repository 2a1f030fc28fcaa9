''' <summary>
''' Reports OK or Cancel through DialogResult when its buttons close it, and on load opens
''' horizontally centred on the mouse, its top 8 pixels above the pointer, kept inside the monitor
''' holding the pointer.
''' </summary>
Public Class Xmatch

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult before Close is what a ShowDialog caller reads back.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Xmatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim p As New Point
        p.X = MousePosition.X
        p.Y = MousePosition.Y
        p.X = p.X - CInt(Me.Width / 2)
        p.Y = p.Y - 8

        Dim screenWidth As Integer
        Dim screenHeight As Integer
        Dim screenBounds As Rectangle = Screen.FromPoint(MousePosition).Bounds
        screenWidth = screenBounds.Width
        screenHeight = screenBounds.Height

        ' A pointer at X 20 with a dialog 300 wide gives -130, which is raised here to the
        ' screen's Left.
        p.X = Math.Max(screenBounds.Left, p.X)
        p.Y = Math.Max(screenBounds.Top, p.Y)

        ' Clamped last, so the far edges win over the near edges.
        p.X = Math.Min(screenBounds.Left + screenWidth - Me.Width, p.X)
        p.Y = Math.Min(screenBounds.Top + screenHeight - Me.Height, p.Y)

        Me.Location = p

    End Sub
End Class
