''' <summary>
''' Dialog that collects a bitmap width and height. Choosing a preset fills both text boxes, and OK
''' or Cancel sets the DialogResult that the caller reads after the form closes. On load it places
''' itself near the mouse pointer and puts focus in the width box.
''' </summary>
Public Class BmpSize
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click, Label3.Click

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BmpSize_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub BmpSize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As Point

        p = New Point()
        p.X = MousePosition.X
        p.Y = MousePosition.Y

        ' Centers the dialog horizontally on the pointer and lifts it 8 pixels, then clamps it to
        ' the primary screen; e.g. pointer X 100 with a width of 300 gives -50, which is clamped
        ' to 0.
        p.X -= CInt(Me.Width / 2)
        p.Y -= 8

        Dim screen_width As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim screen_height As Integer = Screen.PrimaryScreen.Bounds.Height

        p.X = Math.Max(0, p.X)
        p.Y = Math.Max(0, p.Y)
        p.X = Math.Min(screen_width - Me.Width, p.X)
        p.Y = Math.Min(screen_height - Me.Height, p.Y)


        Me.Location = p

        txtWidth.Select()

    End Sub

    Private Sub txtWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWidth.TextChanged

    End Sub

    Private Sub cmbPresets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPresets.SelectedIndexChanged
        Dim v() As String
        ' Split uses spaces, so a preset like "800 x 600" yields token 0 as the width and token 2
        ' as the height.
        v = Split(cmbPresets.Text)
        txtWidth.Text = v(0)
        txtHeight.Text = v(2)
    End Sub
End Class
