Public Class xyPlotTab
    Inherits System.Windows.Forms.TabPage

    Public xyGraph As New XYplot
    Public NewColorCount As Integer = 0 'counter for new graph anotations
    Public Cursor1 As New CursorXY
    Public Cursor2 As New CursorXY
    Public ActiveCursorIndex As Integer       '0 for no cursor is active, 1 for cursor1 active and 2 for cursor2 active
    Public MouseOverCursor As Boolean        'tells if the mouse is over cursor1 or 2
    Public MouseOverField As Integer         'if MouseOverCursor is true, it is reporting if it point above the H (1) or V (2) line

    Public Sub New()
        MyBase.New()

        ' x values of -9.999e99 and 9.999e99 start cursor 1 to the left of cursor 2.
        Cursor1.x = -9.999e99
        Cursor1.y = 0.0
        Cursor2.x = 9.999e99
        Cursor2.y = 0.0
        Cursor1.xpix = 0
        Cursor1.ypix = 0
        Cursor2.xpix = 0
        Cursor2.ypix = 0
        Cursor1.picboxH.Name = "t1H"
        Cursor1.picboxV.Name = "t1V"
        Cursor2.picboxH.Name = "t2H"
        Cursor2.picboxV.Name = "t2V"
        ' Reads the colour selection on the Options form, so Options must be available when a tab
        ' is created.
        Cursor1.colormode = Options.cmbCursor1Color.SelectedIndex
        Cursor2.colormode = Options.cmbCursor2Color.SelectedIndex
        Cursor1.name = "Cursor 1"
        Cursor2.name = "Cursor 2"

        Cursor1.XYtab = Me
        Cursor2.XYtab = Me
        Cursor1.XYgraph = Me.xyGraph
        Cursor2.XYgraph = Me.xyGraph
        ' Cursor 1 is active from the start, although both cursors are hidden.
        ActiveCursorIndex = 1 'Cursor1
        Cursor1.visible = False
        Cursor2.visible = False
    End Sub

    Public ReadOnly Property ActiveCursor As CursorXY
        Get
            ' Any index other than 1 or 2, including 0, gives Nothing.
            Select Case ActiveCursorIndex
                Case 1
                    Return Cursor1
                Case 2
                    Return Cursor2
            End Select
            Return Nothing
        End Get
    End Property

End Class
