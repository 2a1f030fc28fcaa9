Public Class ScriptExecutionDialog

    Public ScriptFile As String

    Private Sub ScriptExecutionDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown, not Activated: a window is not always activated (e.g. without a window manager),
        ' and Activated comes again after every pause or error dialog of the running script.
        ' The dialog is shown modeless (Show), so the windows the script adds become active.
        Dim file As String = ScriptFile
        If file = "" Then Exit Sub
        ScriptFile = ""
        Label1.Text = "Executing script """ & System.IO.Path.GetFileName(file) & """"
        If Not Script.LoadScriptFromFile(file, False, False, False) Then
            MessageBox.Show("Unable to open file """ & file & """!")
        End If
        ' Closes on success and failure alike.
        Me.Close()
    End Sub

    Private Sub ScriptExecutionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ' The script loop checks the Escape flag between lines and asks whether to abort.
    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Main.EscapeKeyPressed = True
    End Sub

    ' The script loop waits while this message box is open, because the click is handled
    ' inside its DoEvents call.
    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause.Click
        MessageBox.Show("Script execution paused, press OK to continue.", "Pausing Script")
    End Sub
End Class
