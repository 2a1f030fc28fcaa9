''' <summary>
''' OK/Cancel dialog whose buttons only set DialogResult and close the form, leaving the caller to
''' act on the result; no other values are handled here.
''' </summary>
Public Class Normalize


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same placement as LoadMultiple: centred horizontally on the cursor, 8 pixels above it,
    ''' clamped to the primary screen's bounds.
    ''' </summary>
    Private Sub Normalize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim where As Point
        where = New Point
        where.X = MousePosition.X
        where.Y = MousePosition.Y
        where.X = where.X - CInt(Me.Width / 2)
        where.Y = where.Y - 8
        Dim screenWidth, screenHeight As Integer
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height

        where.X = Math.Max(0, where.X)
        where.Y = Math.Max(0, where.Y)
        where.X = Math.Min(screenWidth - Me.Width, where.X)
        where.Y = Math.Min(screenHeight - Me.Height, where.Y)



        Me.Location = where
    End Sub
End Class
