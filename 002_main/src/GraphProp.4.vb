' Event handlers of the graph properties form, which copy edits from its controls into
' Main.activeXYplot and redraw it. Most handlers return at once while suppressEvents is set, so
' filling the controls from a plot is not treated as an edit. Otherwise they enable Discard and
' either call updateGraphParameters for graph-wide settings, or write the value into each selected
' curve of CurveList and call redrawNoPropChange. Text boxes only set a Boolean flag on
' TextChanged. The window name and headline apply that edit on LostFocus, so typing does not
' redraw on every keystroke.
Partial Public Class GraphProp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextChanged and cleared once the new name has been applied to the active window on
    ''' LostFocus.
    ''' </summary>
    Private txtWindowNameChanged As Boolean
    ''' <summary>
    ''' Set by every headline TextChanged, with no suppressEvents check, and cleared by LostFocus
    ''' after the redraw.
    ''' </summary>
    Private txtHeadlineChangedAfterLoad As Boolean
    Private txtYlabelChanged As Boolean
    Private txtXlabelChanged As Boolean
    Private txtYunitChanged As Boolean
    Private txtXunitChanged As Boolean

    Friend WithEvents ckbTransparentMarkers As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Moves each selected note one place up by swapping it with the note above.
    ''' ListBox.SelectedIndices is in ascending order, so a selected block moves as a whole. With
    ''' notes A,B,C,D and C,D selected (2,3), the swap at 2 gives A,C,B,D and the swap at 3 gives
    ''' A,C,D,B.
    ''' </summary>
    Private Sub btnUpNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpNote.Click
        Dim tmpNote As Note = Nothing
        Dim swap_pos As Integer
        Dim selected_items As List(Of Integer)
        selected_items = New List(Of Integer)
        ' With nothing selected there is nothing to move.
        If lbxNotes.SelectedIndices.Count < 1 Then Exit Sub
        ' If the first selected note is already at the top, nothing moves, so index swap_pos - 1
        ' never becomes -1.
        If lbxNotes.SelectedIndices(0) < 1 Then Exit Sub
        ' The selected indices are copied first, because the selection is cleared below before the
        ' moved notes are reselected.
        For i = 0 To lbxNotes.SelectedIndices.Count - 1
            selected_items.Add(lbxNotes.SelectedIndices(i))
        Next
        swap_pos = lbxNotes.SelectedIndex
        For i = 0 To lbxNotes.SelectedIndices.Count - 1
            swap_pos = lbxNotes.SelectedIndices(i)
            tmpNote = Main.activeXYplot.NoteList.Item(swap_pos - 1)
            Main.activeXYplot.NoteList.Item(swap_pos - 1) = Main.activeXYplot.NoteList.Item(swap_pos)
            Main.activeXYplot.NoteList.Item(swap_pos) = tmpNote
        Next
        updateNoteList()
        getNoteParameters()
        Try
            lbxNotes.SelectedIndex = -1
            ' Reselects each moved note at its new position, one above its old one.
            For Each item In selected_items
                lbxNotes.SetSelected(item - 1, True)
            Next
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub btnLoadCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCurve.Click
        LoadCurve2FirstCol()
    End Sub

    Private Sub txtWindowName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindowName.LostFocus
        ' Without an active window the flag stays set, so the rename is applied on a later focus
        ' loss.
        If Main.ActiveWindow Is Nothing Then Exit Sub
        If Not txtWindowNameChanged Then Exit Sub
        ' Renames the active window and refreshes the main window list so it shows the new name.
        Main.ActiveWindow.Text = txtWindowName.Text
        Main.UpdateWindowList()
        txtWindowNameChanged = False
    End Sub

    Private Sub txtWindowName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWindowName.TextChanged
        ' Filling the box with the window's name is no rename (a rename re-activates the window,
        ' which takes a new Discard snapshot).
        If suppressEvents Then Exit Sub
        txtWindowNameChanged = True
    End Sub

    Private Sub ckbVerticalYlabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbVerticalYlabel.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub btnSelectBitmapGraphicsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectBitmapGraphicsFile.Click
        ' Runs the main menu's bitmap save-as command as if it were clicked, then reloads the form
        ' from the graph data so any new file name appears here.
        Main.menuFileSaveGraphBitmapAs.PerformClick()
        get_all_graphdata(False, False)
    End Sub

    Private Sub ckbInvertBackground_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbInvertBackground.CheckStateChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub txtYlabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYlabel.TextChanged
        txtYlabelChanged = True
    End Sub

    Private Sub txtXlabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXlabel.TextChanged
        txtXlabelChanged = True
    End Sub

    Private Sub txtYunit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYunit.TextChanged
        txtYunitChanged = True
    End Sub

    Private Sub txtXunit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXunit.TextChanged
        txtXunitChanged = True
    End Sub

    Private Sub ctmCurvesStatistics_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmCurvesStatistics.Click
        If lbxCurves.SelectedIndex = -1 Then Exit Sub
        ' Only the first selected curve is handed to the statistics dialog, through StatCurve,
        ' which must be set before the dialog opens.
        StatCurve = Main.activeXYplot.CurveList(lbxCurves.SelectedIndex)
        CurveStatistics.ShowDialog()
    End Sub

    Private Sub ctmCurvesErase_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtHeadline_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeadline.LostFocus
        If suppressEvents Then Exit Sub
        ' Discard is enabled on every focus loss while not suppressed, even if the text did not
        ' change, but the redraw happens only after an edit.
        btnDiscard.Enabled = True
        If txtHeadlineChangedAfterLoad Then
            updateGraphParameters(False)
            txtHeadlineChangedAfterLoad = False
        End If
    End Sub

    Private Sub txtHeadline_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeadline.TextChanged
        txtHeadlineChangedAfterLoad = True
    End Sub

    Private Sub cmbHeadFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHeadFontSize.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        ' This is the only handler here that passes True to updateGraphParameters.
        updateGraphParameters(True)
    End Sub

    Private Sub ckbLabelsAtAxisEnds_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbLabelsAtAxisEnds.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbForwardTrace_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbForwardTrace.CheckedChanged
        If suppressEvents Then Exit Sub
        ' Per-curve settings are written directly into every selected curve. With nothing
        ' selected, no curve changes, but the graph is still redrawn.
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(idx)).forwardtrace = ckbForwardTrace.Checked
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub

    Private Sub ckbVerticalTrace_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbVerticalTrace.CheckedChanged
        If suppressEvents Then Exit Sub
        ' SelectedIndex is -1 only when nothing is selected, so this tests for any selection.
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(idx)).verticaltrace = ckbVerticalTrace.Checked
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub

    Private Sub btnBrowseCurveDataFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseCurveDataFile.Click
        ' Reset clears the settings left by earlier uses of the shared dialog before new ones are
        ' set.
        Main.ofdLoadCurve.Reset()
        Main.ofdLoadCurve.Title = "Select Data File"
        Main.ofdLoadCurve.InitialDirectory = CurDir()
        ' The filter is built from the default extension in Options. For example, "dat" gives
        ' "Data files (*.dat)|*.dat|All files(*.*)|*.*".
        Main.ofdLoadCurve.Filter = "Data files (*." & Options.txtDefaultDataExt.Text & ")|*." & Options.txtDefaultDataExt.Text & "|All files(*.*)|*.*"
        If Main.ofdLoadCurve.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Cancelling leaves the path and the loaded curves unchanged.
            txtCurveFile.Text = Main.ofdLoadCurve.FileName
            ReloadCurves()
        End If
    End Sub

    Private Sub cmbGraphType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGraphType.SelectedIndexChanged
        ' The analog/digital tab follows the graph type index. This runs before the suppressEvents
        ' check, so loading a plot also switches the tab.
        If Main.activeXYplot IsNot Nothing Then
            tbcCurveAnaDig.SelectedIndex = cmbGraphType.SelectedIndex
        End If
        If suppressEvents Then Exit Sub
        ' Graph type 1 switches both log axes off and sets the legend position to entry 12.
        If cmbGraphType.SelectedIndex = 1 Then
            ckbLogX.Checked = False
            ckbLogY.Checked = False
            cmbLegendPosition.SelectedIndex = 12
        End If

        ' Graph settings are written first, then the curve controls are refreshed for the new
        ' type, and the remembered area is reset before the marker buttons are updated.
        btnDiscard.Enabled = True
        updateGraphParameters(False)
        getCurveParameters()
        Main.activeXYplot.ResetAreaMem()
        Main.UpdatePrevNextMarkerButtons()
        ' Only graph type 0 gets this extra synchronised redraw.
        If cmbGraphType.SelectedIndex = 0 Then
            Main.RedrawSynchActiveXY(True, True, False, False)
        End If
    End Sub

    Private Sub cmbDigitalDisplayType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDigitalDisplayType.SelectedValueChanged
        If suppressEvents Then Exit Sub
        ' Guards against a cleared combo box, which would otherwise write -1 into each selected
        ' curve.
        If cmbDigitalDisplayType.SelectedIndex < 0 Then Exit Sub

        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    ' The display type is stored as the combo box index.
                    .Item(lbxCurves.SelectedIndices(idx)).digiDisplayType = cmbDigitalDisplayType.SelectedIndex
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub

    ''' <summary>
    ''' Applies the same threshold as TextChanged, but finishes with updateGraphParameters instead
    ''' of a plain redraw.
    ''' </summary>
    Private Sub txtDigitalThreshold_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDigitalThreshold.LostFocus
        If suppressEvents Then Exit Sub
        Dim threshold As Double
        ' A False result from IO.parseEng marks the box light yellow and leaves every curve
        ' unchanged. A True result restores the normal background and uses threshold.
        If IO.parseEng(txtDigitalThreshold.Text, threshold) Then
            txtDigitalThreshold.BackColor = System.Drawing.SystemColors.Window
        Else
            txtDigitalThreshold.BackColor = System.Drawing.Color.LightYellow
            Exit Sub
        End If

        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(idx)).digiThreshold = threshold
                End With
            Next
        End If

        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    ''' <summary>
    ''' Applies the threshold while the user types, so each parsable intermediate value is written
    ''' to the selected curves and redrawn. Unparsable text is only marked light yellow.
    ''' </summary>
    Private Sub txtDigitalThreshold_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDigitalThreshold.TextChanged
        If suppressEvents Then Exit Sub
        Dim threshold As Double
        If IO.parseEng(txtDigitalThreshold.Text, threshold) Then
            txtDigitalThreshold.BackColor = System.Drawing.SystemColors.Window
        Else
            txtDigitalThreshold.BackColor = System.Drawing.Color.LightYellow
            Exit Sub
        End If
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(idx)).digiThreshold = threshold
                End With
            Next
        End If

        redrawNoPropChange()
    End Sub

    Private Sub cmbColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColor.SelectedIndexChanged
    End Sub

    Private Sub ckbMajorHgrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbMajorHgrid.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbMajorVgrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbMajorVgrid.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbMinorHgrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbMinorHgrid.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbMinorVgrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbMinorVgrid.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbGridDashed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbGridDashed.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbInvertBackground_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbInvertBackground.CheckedChanged
    End Sub

    Private Sub ckbFrameGraph_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbFrameGraph.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbXaxisScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbXaxisScale.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbYaxisScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYaxisScale.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbUnitsAtAxis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbUnitsAtAxis.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbMajorGridWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMajorGridWidth.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbMinorGridWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMinorGridWidth.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub ckbTransparentMarkers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbTransparentMarkers.CheckedChanged
        If suppressEvents Then Exit Sub
        ' Like the trace options, the transparent marker setting is stored per curve.
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For idx As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(idx)).transpmarker = ckbTransparentMarkers.Checked
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub

    Private Sub HighlightToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighlightToolStripMenuItem.Click
        ' With nothing selected the highlight index becomes -1.
        Main.activeXYplot.HighlightCurveIdx = lbxCurves.SelectedIndex
        ' Highlight mode 1 lasts for this single redraw only and is reset to 0 straight after, so
        ' the highlight stays visible only until the next redraw.
        Main.activeXYplot.HighlightMode = 1
        redrawNoPropChange()
        Main.activeXYplot.HighlightMode = 0
    End Sub

End Class
