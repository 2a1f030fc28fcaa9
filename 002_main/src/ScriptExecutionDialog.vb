Public Class ScriptExecutionDialog

    Public ScriptFile As String

    Private Sub ScriptExecutionDialog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not Script.LoadScriptFromFile(ScriptFile, False, False, False) Then
            MessageBox.Show("Unable to open file """ & ScriptFile & """!")
        End If
        ' Closes on success and failure alike; otherwise every later activation would load the
        ' script again.
        Me.Close()
    End Sub

    Private Sub ScriptExecutionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
