Public Class Xmatch

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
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
        ' Centers horizontally on the pointer with the top edge 8 pixels above it; width 200 at
        ' pointer (10, 5) gives (-90, -3), clamped to (0, 0).
        p.X = p.X - CInt(Me.Width / 2)
        p.Y = p.Y - 8

        Dim screenWidth As Integer
        Dim screenHeight As Integer
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height

        p.X = Math.Max(0, p.X)
        p.Y = Math.Max(0, p.Y)

        ' Clamped last, so the far edges win over zero.
        p.X = Math.Min(screenWidth - Me.Width, p.X)
        p.Y = Math.Min(screenHeight - Me.Height, p.Y)

        Me.Location = p

    End Sub
End Class
