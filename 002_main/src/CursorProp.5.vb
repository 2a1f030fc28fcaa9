Option Explicit On
Partial Public Class CursorProp
    Inherits System.Windows.Forms.Form

    '================ EVENTS CALLED FROM INTERFACE ELEMENTS =========================================
    ' CALLED FROM INTERFACE ELEMENT EVENTS, NOT TO BE CALLED OTHERWISE
    ' TO BE CALLED OTHERWISE IF ACTION OF COMMAND FROM INTERFACE ELEMENT IS REQUIRED 
    '================================================================================================

    '================ SHOW / HIDE CURSOR LABEL ELEMENTS =============================================
    Private Sub ckbShowFrequency_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowFrequency.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        ' The ActiveTab check has to come first: with no tab open there is no cursor to write to,
        ' whatever the flag says.
        If updatingControls Then Exit Sub
        ' Only ActiveTab is tested for Nothing, so an active cursor must be set whenever a tab is
        ' active.
        Main.ActiveTab.ActiveCursor.showFrequencyInLabel = ckbShowFrequency.Checked
        ' This redraws every cursor of the active tab, so the label shows the new setting at once.
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub ckbShowSlope_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowSlope.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Main.ActiveTab.ActiveCursor.showSlopeInLabel = ckbShowSlope.Checked
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub ckbShowDYDX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowDYDX.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Main.ActiveTab.ActiveCursor.showDYDXinLabel = ckbShowDYDX.Checked
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub ckbShowDY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowDY.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Main.ActiveTab.ActiveCursor.showDYinLabel = ckbShowDY.Checked
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub ckbShowDX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowDX.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Main.ActiveTab.ActiveCursor.showDXinLabel = ckbShowDX.Checked
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    ' LABEL DIGITS, for selected cursor
    '============================================================
    Private Sub cmbLabelDigits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLabelDigits.SelectedIndexChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Try
            ' A non-numeric item makes CInt throw, and the cursor then keeps its previous digit
            ' count.
            Main.ActiveTab.ActiveCursor.labelDigits = CInt(cmbLabelDigits.SelectedItem)
        Catch ex As Exception

        End Try
        ' This sits outside the Try, so the cursors are redrawn even when the digit conversion
        ' failed.
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub arrowLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveActiveCursorPixelLeft()
    End Sub


    Private Sub ckbShowDist_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowDist.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        ' The distance option follows the same order as the other label options: check the tab,
        ' check the flag, store, then redraw.
        Main.ActiveTab.ActiveCursor.showDistanceInLabel = ckbShowDist.Checked
        Main.UpdateCursors(Main.ActiveTab)
    End Sub


    Private Sub ckbLockToSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbLockToSweep.CheckedChanged
        ' avoid this when data is loaded into the data cursor as this triggers events
        ' when initializing UI elements
        If Main.ActiveTab Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        ' Unlike the label options, this only stores the lock flag and does not redraw the
        ' cursors.
        Main.ActiveTab.ActiveCursor.lockToSweep = ckbLockToSweep.Checked
    End Sub


End Class
