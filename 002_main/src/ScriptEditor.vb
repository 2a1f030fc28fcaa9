' Only its Icon is set (MainLoad); nothing opens this form yet.
Public Class ScriptEditor
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Script Editor"
    End Sub

End Class
