Namespace ToolStripExtensions

    ''' <summary>
    ''' Shared window-message handling of MenuStripEx and ToolStripEx.
    ''' ClickThrough: a click on the strip of an inactive window acts at once instead of only activating it.
    ''' SuppressHighlighting: no hover highlight while the window that holds the strip is inactive.
    ''' </summary>
    Friend Module StripMessages
        Friend Const WM_MOUSEMOVE As Integer = &H200
        Friend Const WM_MOUSEACTIVATE As Integer = &H21
        Friend Const MA_ACTIVATE As Integer = 1
        Friend Const MA_ACTIVATEANDEAT As Integer = 2

        Friend Function SkipMessage(ByVal strip As ToolStrip, ByVal suppress As Boolean, ByVal m As Message) As Boolean
            If Not suppress OrElse m.Msg <> WM_MOUSEMOVE Then Return False
            Dim f As Form = strip.FindForm()
            Return f IsNot Nothing AndAlso Not f.ContainsFocus
        End Function

        Friend Sub AfterMessage(ByVal clickThrough As Boolean, ByRef m As Message)
            If clickThrough AndAlso m.Msg = WM_MOUSEACTIVATE AndAlso m.Result = New IntPtr(MA_ACTIVATEANDEAT) Then
                m.Result = New IntPtr(MA_ACTIVATE)
            End If
        End Sub
    End Module

    Public Class MenuStripEx
        Inherits MenuStrip

        Public Property ClickThrough As Boolean
        Public Property SuppressHighlighting As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            If SkipMessage(Me, SuppressHighlighting, m) Then Return
            MyBase.WndProc(m)
            AfterMessage(ClickThrough, m)
        End Sub
    End Class

    Public Class ToolStripEx
        Inherits ToolStrip

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property ClickThrough As Boolean
        Public Property SuppressHighlighting As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            If SkipMessage(Me, SuppressHighlighting, m) Then Return
            MyBase.WndProc(m)
            AfterMessage(ClickThrough, m)
        End Sub
    End Class

End Namespace
