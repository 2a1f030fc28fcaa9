Public Class ScriptErrorDialog

    ' The Script module fills lblErrorType and txtErrorLine before ShowDialog and reads the
    ' result: Retry runs the edited line again, Abort stops the script, Ignore skips the line.

    Private Sub ScriptErrorDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtErrorLine.Focus()
        txtErrorLine.SelectionStart = txtErrorLine.Text.Length
    End Sub

End Class
