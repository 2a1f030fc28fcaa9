' Only its Icon is set (MainLoad); nothing opens this form yet.
Public Class RangeEdit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Edit Range"
    End Sub

End Class
