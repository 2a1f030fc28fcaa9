' Partial form for editing the curves and graph settings of Main.activeXYplot. Change handlers
' write a control's value into each curve whose index is selected in lbxCurves, mark the edit with
' btnDiscard, and then either call updateGraphParameters or redrawNoPropChange; both save through
' SaveGraphParameters before Main redraws. suppressEvents is the shared guard: while it is True,
' the handlers return at once, so code that fills controls sets it around those writes. Actions
' that rebuild the list (load, delete, move, paste, autoscale) copy the selected indices first,
' refresh through updateCurveList, then clear and reselect.
Partial Public Class GraphProp
    Inherits System.Windows.Forms.Form

#Region "variables"
    'Flag to determine whether program or user is changing values
    ' True from construction until Load fills the controls: the designer's Checked = True lines
    ' must not write a half-built dialog into the active graph.
    Private suppressEvents As Boolean = True
    ''' <summary>
    ''' Set only by the X-range boxes' KeyDown and LostFocus handlers: Xmin and Xmax clear both
    ''' flags, Xcenter sets the X flag and Xspan sets the Y flag, leaving the other flag as it was.
    ''' </summary>
    Private suspressXrangeUpdate, suspressYrangeUpdate As Boolean

#End Region 'variables


#Region "Event Procedures for Controls"
#Region "Subroutines concerning Curve and Graph Parameters"
#Region "Selection of curve"
    'modify selected curves
    Private Sub modifySelectedCurves()
        ' Replaces the text of every selected list item with the title box text; btnRefresh calls
        ' this when that box still has focus. With nothing selected the items are left alone, but
        ' the list still refreshes and the graph is still saved and redrawn.
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            'transfer values from curve window to curve object
            For i = 0 To lbxCurves.SelectedIndices.Count - 1
                lbxCurves.Items(lbxCurves.SelectedIndices(i)) = txtCurveTitle.Text
            Next
        End If
        lbxCurves.Refresh()
        redrawNoPropChange()
    End Sub
#End Region


#Region "Curve properties"
    'Data file of the curve
    Private Sub txtCurveFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurveFile.TextChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            ' Double quotes become single quotes. If any were present, assigning Text raises
            ' TextChanged once more; that nested call finds no quotes and writes the same
            ' datafile, so the repeat does no harm.
            txtCurveFile.Text = txtCurveFile.Text.Replace("""", "'")
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    ' With the relative-path option on, GetFullPath resolves the text against the
                    ' current directory, e.g. "data\a.txt" under C:\work becomes
                    ' "C:\work\data\a.txt". Text that GetFullPath rejects, such as text with
                    ' invalid path characters, is stored as typed.
                    If Options.ckbRelPathCurves.Checked Then
                        Try
                            .Item(lbxCurves.SelectedIndices(i)).datafile = System.IO.Path.GetFullPath(txtCurveFile.Text)
                        Catch ex As Exception
                            .Item(lbxCurves.SelectedIndices(i)).datafile = txtCurveFile.Text
                        End Try
                    Else
                        .Item(lbxCurves.SelectedIndices(i)).datafile = txtCurveFile.Text
                    End If
                End With
            Next
        End If
    End Sub
    'color of the curve
    Private Sub cmbColor_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColor.SelectedValueChanged
        If suppressEvents Then Exit Sub
        If cmbColor.SelectedIndex < 0 Then Exit Sub
        ' The preview box shows the color for the chosen index. The curve stores that index, not
        ' the color, so the combo order must match Main's color numbering.
        pbxColor.BackColor = Main.ColorFromNo(cmbColor.SelectedIndex).color
        If lbxCurves.SelectedIndex >= 0 Then 'got to be!
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).linecolorno = cmbColor.SelectedIndex
                End With
            Next
        End If
        ' Redraws only if the redraw-on-change option is checked. The lines after it restore the
        ' list selection that was current before the color change.
        updateGraphParameters(False)
        ' SelectedIndices is a live view of the list, so it is copied to an array before
        ' SelectedIndex = -1 empties it. With no selection the array is empty and nothing is
        ' reselected.
        Dim LBSelectedIndices(lbxCurves.SelectedIndices.Count - 1) As Integer
        For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
            LBSelectedIndices(i) = lbxCurves.SelectedIndices(i)
        Next
        Try
            lbxCurves.SelectedIndex = -1 'this clears the selection
            For Each i As Integer In LBSelectedIndices
                lbxCurves.SetSelected(i, True)
            Next
        Catch ex As Exception
        End Try
        ' Selecting list items moves focus away, so focus is handed back to the color combo.
        cmbColor.Focus()
    End Sub
    'clipping of the curve
    Private Sub cmbClip_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClip.SelectedValueChanged
        If suppressEvents Then Exit Sub
        If cmbClip.SelectedIndex < 0 Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    ' The combo index is cast straight to clipstyles, so the combo entries must be
                    ' in the same order as the enum values.
                    .Item(lbxCurves.SelectedIndices(i)).clip = CType(cmbClip.SelectedIndex, clipstyles) 'copy variables to current object
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub
#End Region

#End Region 'Subroutines concerning Curve and Graph Parameters


#Region "Buttons in upper left corner"
    'Button 'Close'
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Settings are saved only when there is an active plot to save into; the form closes
        ' either way.
        If Main.activeXYplot IsNot Nothing Then SaveGraphParameters()
        Me.Close()
    End Sub

    'Button 'Refresh'
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' suppressEvents blocks the change handlers while the refresh runs. The box that still has focus has
        ' not fired LostFocus yet, so its value is applied here directly. Axis range boxes ask for
        ' a redraw with properties; all others use the plain redraw.
        suppressEvents = True
        Dim rdraw As Boolean = False
        If txtYmax.Focused Then rdraw = True
        If txtYmin.Focused Then rdraw = True
        If txtXmax.Focused Then rdraw = True
        If txtXmin.Focused Then rdraw = True
        If txtXspan.Focused Then rdraw = True
        If txtXcenter.Focused Then rdraw = True
        ' These four calls apply the pending edit of whichever note or title box still has focus,
        ' since its LostFocus has not run yet.
        If txtNoteXco.Focused Then handleNoteCoordinates()
        If txtNoteYco.Focused Then handleNoteYcoordinates()
        If txtCurveTitle.Focused Then modifySelectedCurves()
        If txtNoteTitle.Focused Then writeNoteTitlesToLbx()

        redrawNow(rdraw)
        suppressEvents = False
    End Sub

    ''' <summary>
    ''' Saves the controls into the graph, moves both cursors of the active tab with
    ''' SetToVisibleCurveSweepMove, then redraws. True gives the synchronized redraw with property
    ''' flags; False gives the plain redraw.
    ''' </summary>
    Private Sub redrawNow(ByVal drawproperties As Boolean)
        SaveGraphParameters()
        If Main.ActiveTab IsNot Nothing Then
            Main.ActiveTab.Cursor1.SetToVisibleCurveSweepMove()
            Main.ActiveTab.Cursor2.SetToVisibleCurveSweepMove()
        End If
        If drawproperties Then
            Main.RedrawSynchActiveXY(False, False, True, False, True, True)
        Else
            redrawNoPropChange()
        End If
    End Sub

    'Update graph parameters, unless "Redraw on Properties change" is unchecked
    Private Sub updateGraphParameters(ByVal drawproperties As Boolean)
        ' suppressEvents stays set while getGraphParameters writes values back into the controls, so the
        ' change handlers return at once instead of starting another update. Nothing is saved or
        ' redrawn while the redraw option is unchecked.
        suppressEvents = True
        If Options.ckbRedrawPropertiesChanged.Checked Then
            redrawNow(drawproperties)
            getGraphParameters()
        End If
        suppressEvents = False
    End Sub


#End Region 'Buttons in upper left corner

#Region "Subroutines called from Buttons"

    ''' <summary>
    ''' Redraws after saving. With synchronized windows on, all linked graphs are redrawn. Otherwise
    ''' only the active tab's graph and cursors are redrawn.
    ''' </summary>
    Private Sub redrawNoPropChange()
        'for drawing without getting properties from controls
        SaveGraphParameters()
        If Main.SynchWindowsEnabled Then
            Main.RedrawSynchActiveXY(False, False, False, False, False, False)
        Else
            Main.RedrawXYandCursorsOfTab(Main.ActiveTab, False, False, False, False, False, False, True)
        End If
    End Sub

#Region "loading and deleting of curves"
    'Subroutine shows form to load a new curve 
    Private Sub LoadCurve()
        ' The load dialog is modal, so the curve list is rebuilt only after it closes.
        AdvancedLoadCurve.ShowDialog()
        getGraphParameters()
        updateCurveList()
        ' Clearing first makes the next line a real change even when the last item was already
        ' selected. The last item is the newest curve. With an empty list Count - 1 is -1, so the
        ' selection stays cleared.
        lbxCurves.SelectedIndex = -1
        lbxCurves.SelectedIndex = lbxCurves.Items.Count - 1
        btnDiscard.Enabled = True
    End Sub

    Private Sub LoadMultipleCurves()
        ' Same refresh-and-select-last sequence as LoadCurve, after the multiple-load dialog
        ' closes.
        LoadMultiple.ShowDialog()
        getGraphParameters()
        updateCurveList()
        lbxCurves.SelectedIndex = -1
        lbxCurves.SelectedIndex = lbxCurves.Items.Count - 1
        btnDiscard.Enabled = True
    End Sub

    Private Sub LoadAllColumns()
        ' Main loads the columns into the active graph; this form then refreshes and selects the
        ' last curve in the list.
        Main.LoadAllColumns()
        getGraphParameters()
        updateCurveList()
        lbxCurves.SelectedIndex = -1
        lbxCurves.SelectedIndex = lbxCurves.Items.Count - 1
        btnDiscard.Enabled = True
    End Sub

    'Ask if a Curve may be deleted
    Private Sub confirmDeleteCurve()
        'nothing selected?
        If lbxCurves.SelectedIndex < 0 Then Exit Sub
        ' Deletion runs without asking unless the option requests a confirmation. Any answer other
        ' than OK cancels it.
        If Options.ckbAskBeforeDeleteCurve.Checked Then
            Dim hr As DialogResult = MessageBox.Show("Do you want to delete the selected curve?", "Delete Curves", MessageBoxButtons.OKCancel)
            If hr <> DialogResult.OK Then Exit Sub
        End If
        DeleteCurve()
    End Sub

    'Delete the curve
    Private Sub DeleteCurve()
        If lbxCurves.SelectedIndex < 0 Then Exit Sub
        Dim first As Integer
        Try
            ' The first selected index is kept so that a nearby curve can be selected once the
            ' deletion is done.
            first = lbxCurves.SelectedIndices(0) 'first selected item
        Catch ex As Exception
            first = -1
        End Try
        ' Deleting from the highest index down keeps the lower indices still to be deleted valid.
        ' With 1 and 3 selected, removing 3 first leaves 1 in place; removing 1 first would shift
        ' the old 3 to 2. The list box is not rebuilt until after the loop, so SelectedIndices
        ' stays stable.
        For i = lbxCurves.SelectedIndices.Count - 1 To 0 Step -1
            Main.activeXYplot.DelCurve(lbxCurves.SelectedIndices(i))
        Next
        updateCurveList()
        SaveGraphParameters()
        Main.RedrawSynchActiveXY(False, False, False, False)
        getGraphParameters()
        updateCurveList()
        getCurveParameters()
        Try
            lbxCurves.SelectedIndex = -1
            ' Selects the curve that now occupies the first deleted position, or the new last one.
            ' Example: five curves, index 4 deleted, four remain, so index 3 is selected. With the
            ' list empty, -1 leaves nothing selected.
            lbxCurves.SelectedIndex = Math.Min(first, lbxCurves.Items.Count - 1)
        Catch ex As Exception
        End Try
        ' An open cursor-properties window is refreshed because its values depend on the curves
        ' that remain.
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
        Main.UpdateActiveGraphMenus()
        Main.UpdateCursors(Main.ActiveTab)
        btnDiscard.Enabled = True
    End Sub

    'Edit a Curve
    Private Sub editCurve()
        Dim first As Integer
        Try
            first = lbxCurves.SelectedIndex
        Catch ex As Exception
            first = -1
        End Try
        ' The sample count of the selected curve decides the warning. Above 50000 samples the user
        ' is asked before the editor opens, and Cancel returns without opening it.
        Dim samplenumber As Integer = Main.activeXYplot.CurveList(lbxCurves.SelectedIndex).samples
        If samplenumber > 50000 Then
            If MsgBox("Sample number is very large (" & samplenumber.ToString & "). Open Curve Editor?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
        End If
        CurveEditor.ShowDialog()
        Try
            lbxCurves.SelectedIndex = -1
            ' Clearing first makes the reselect register as a change after the modal editor
            ' closes.
            lbxCurves.SelectedIndex = first
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True
    End Sub


#End Region


#Region "Moving a Curve one up or down in the list"
    'Move curve one up in list
    Private Sub moveCurveup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpCurve.Click
        Dim j As Integer
        If lbxCurves.SelectedIndices.Count < 1 Then Exit Sub
        ' Nothing moves when there is no selection or when the top selected curve is already
        ' first.
        If lbxCurves.SelectedIndices(0) < 1 Then Exit Sub
        'get selected indices
        Dim si As New List(Of Integer)
        For j = 0 To lbxCurves.SelectedIndices.Count - 1
            si.Add(lbxCurves.SelectedIndices(j))
        Next
        'do the rest
        Dim itmp As Integer = lbxCurves.SelectedIndex
        ' Ascending order moves a block of adjacent selected curves as one unit. With 2 and 3
        ' selected, swapping 1/2 and then 2/3 leaves the old 2 and 3 at 1 and 2 and the old 1 at
        ' 3.
        For m = 0 To lbxCurves.SelectedIndices.Count - 1
            itmp = lbxCurves.SelectedIndices(m)
            Dim tmp As curve = Main.activeXYplot.CurveList(itmp - 1)
            Main.activeXYplot.CurveList(itmp - 1) = Main.activeXYplot.CurveList(itmp)
            Main.activeXYplot.CurveList(itmp) = tmp
        Next m
        updateCurveList()
        getCurveParameters()
        Try
            lbxCurves.SelectedIndex = -1
            ' The saved indices are reselected one place higher, so the selection follows the
            ' moved curves.
            For Each j In si
                lbxCurves.SetSelected(j - 1, True)
            Next
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub
    'Move curve one down in list
    Private Sub moveCurvedown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownCurve.Click
        Dim j As Integer
        If lbxCurves.SelectedIndices.Count < 1 Then Exit Sub
        Dim lnumber As Integer = lbxCurves.SelectedIndices(lbxCurves.SelectedIndices.Count - 1)
        ' Nothing moves when the lowest selected curve is already the last one.
        If lnumber >= lbxCurves.Items.Count - 1 Then Exit Sub
        'get selected indices
        Dim si As New List(Of Integer)
        For j = 0 To lbxCurves.SelectedIndices.Count - 1
            si.Add(lbxCurves.SelectedIndices(j))
        Next
        'do the rest
        Dim itmp As Integer = lbxCurves.SelectedIndex
        ' Descending order mirrors moveCurveup. With 1 and 2 selected in four curves, 2/3 is
        ' swapped before 1/2, so the block moves down as one unit.
        For j = lbxCurves.SelectedIndices.Count - 1 To 0 Step -1
            itmp = lbxCurves.SelectedIndices(j)
            Dim tmp As curve = Main.activeXYplot.CurveList(itmp + 1)
            Main.activeXYplot.CurveList(itmp + 1) = Main.activeXYplot.CurveList(itmp)
            Main.activeXYplot.CurveList(itmp) = tmp
        Next
        updateCurveList()
        getCurveParameters()
        Try
            lbxCurves.SelectedIndex = -1
            For Each j In si
                lbxCurves.SetSelected(j + 1, True)
            Next
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub
#End Region

#Region "New empty curve"
    'Add a new empty curve to the graph
    Private Sub addNewCurve()
        Dim tmpcurve As New curve
        tmpcurve.title = "New Curve"
        Main.setCurveDefaults(tmpcurve)
        ' The new curve takes the tab's pending color number, and the tab then advances to the
        ' next color from Main.NewColorIndex.
        tmpcurve.linecolorno = Main.ActiveTab.NewColorCount
        Main.ActiveTab.NewColorCount = Main.NewColorIndex()
        If Options.ckbCountUpMarkers.Checked Then
            ' With marker counting on, the advanced color count is cast to marktypes, so marker
            ' types step along with colors.
            tmpcurve.marktype = CType(Main.ActiveTab.NewColorCount, marktypes)
        End If
        ' Columns 1 and 2 with zero samples give an empty curve that fits the two-column layout
        ' SaveCurveData writes.
        tmpcurve.xcolumn = 1
        tmpcurve.ycolumn = 2
        tmpcurve.samples = 0
        Main.activeXYplot.AddCurve(tmpcurve)
        ' One redraw stores the new curve before the list is rebuilt. A second redraw follows once
        ' the new curve is selected.
        redrawNow(True)
        updateCurveList()
        lbxCurves.SelectedIndex = -1
        lbxCurves.SelectedIndex = lbxCurves.Items.Count - 1
        btnDiscard.Enabled = True
        redrawNow(True)
    End Sub
#End Region

#Region "Save data of curve as file"
    'Save the data of the curve
    Private Sub SaveCurveData()
        Dim filename As String = "tmp.txt"
        Dim activecurve As curve = Main.activeXYplot.CurveList(lbxCurves.SelectedIndex)

        sfdData.Title = "Save Data File As ..."                                                                                     'set the title
        sfdData.Filter = "Text files (*.txt)|*.txt|All files(*.*)|*.*"                                                              'text files or all files
        ' The dialog opens on the curve's current data file. Cancel leaves both the file and the
        ' curve unchanged.
        sfdData.FileName = activecurve.datafile
        Dim dlgResult As DialogResult = sfdData.ShowDialog()                                                                        'show the dialog and get result.
        If dlgResult <> DialogResult.OK Then Exit Sub
        filename = sfdData.FileName

        'save the data to the file
        Dim swFile As New System.IO.StreamWriter(filename)
        For j As Integer = 0 To activecurve.samples - 1
            ' Each sample is written as one line, x then y, three spaces apart, with
            ' IO.parseformat.
            swFile.WriteLine(activecurve.data(j).x.ToString(IO.parseformat) & "   " & activecurve.data(j).y.ToString(IO.parseformat))
        Next
        ' The columns are reset to 1 and 2 to match the file just written, so a later reload reads
        ' the same x and y.
        activecurve.xcolumn = 1
        activecurve.ycolumn = 2

        Main.activeXYplot.CurveList(lbxCurves.SelectedIndex).datafile = filename                                                        'set the new name of the file
        swFile.Close()                                                                                                                  'close the file
        ' suppressEvents stays set while the controls are refilled, so the new file name in
        ' txtCurveFile does not run the TextChanged handler and rewrite the datafile.
        suppressEvents = True
        getCurveParameters()
        suppressEvents = False
    End Sub
#End Region

#Region "Enable autoscale of curve over all other curves"

    'Autoscale Graph 
    Private Sub menuItemAutoscaleGraphClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoscale.Click
        ' The selected indices are copied before the autoscale, because the list is refreshed
        ' afterwards and the selection is then restored.
        Dim selectedcurves As New List(Of Integer)
        For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1 'get the actual status of the selected curves
            selectedcurves.Add(lbxCurves.SelectedIndices(i))
        Next
        SaveGraphParameters()
        ' The autoscale runs through Main's menu item, so it behaves as the main window's menu
        ' command does.
        Main.menuViewAutoscale.PerformClick()      'Do the autoscale
        getGraphParameters()                       'update the graph values
        Try
            lbxCurves.SelectedIndex = -1            'reselect the originally selected curves
            For Each i As Integer In selectedcurves
                lbxCurves.SetSelected(i, True)
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Color index and reloading of curves"
    'Index of a color in the color list, -1 if not found
    Public Function colorIndex(ByVal color1 As System.Drawing.Color) As Integer
        ' Linear search that returns the first match. System.Drawing.Color equality also compares
        ' whether a color is named, so a named color and an ARGB color with the same components do
        ' not match.
        For i As Integer = 0 To Main.ColorList.Count - 1
            Dim cc As CurveColor = Main.ColorList(i)
            If cc.color = color1 Then
                Return i
            End If
        Next
        Return -1
    End Function

    'Reload the selected curves from their data files
    Private Sub ReloadCurves()
        Dim errline As Integer
        If Options.ckbAskBeforeReloadCurve.Checked Then
            If MessageBox.Show("Do you want to reload the selected curves?", "Reload Curve", MessageBoxButtons.OKCancel) <> DialogResult.OK Then Exit Sub
        End If
        Dim filename As String
        ' Curves are reloaded from the highest selected index down. A failure shows a message and
        ' the loop continues with the remaining curves.
        For i As Integer = lbxCurves.SelectedIndices.Count - 1 To 0 Step -1
            filename = Main.activeXYplot.CurveList(lbxCurves.SelectedIndices(i)).datafile
            If Not IO.LoadCurveFromFile(filename, Main.activeXYplot.CurveList(lbxCurves.SelectedIndices(i)), errline, Main.activeXYplot.CurveList(lbxCurves.SelectedIndices(i)).xcolumn, Main.activeXYplot.CurveList(lbxCurves.SelectedIndices(i)).ycolumn) Then
                ' The loader reports -1 when the file could not be opened, and otherwise the
                ' number of the line it could not parse.
                If errline = -1 Then
                    MessageBox.Show("Unable to open file""" & filename & """!")
                Else
                    MessageBox.Show("Line " & errline.ToString & " corrupt in file """ & filename & """!")
                End If
            End If
        Next
        ' And binds tighter than Or, so this reads (all curves selected And reload-all autoscale)
        ' Or single-curve autoscale. Example: three of five curves reloaded with only the
        ' all-curves option set leads to the plain redraw.
        If lbxCurves.SelectedIndices.Count = lbxCurves.Items.Count And Options.ckbAutoScaleReloadAllCurves.Checked Or Options.ckbAutoScaleReloadSingleCurve.Checked Then
            Dim selectedcurves As New List(Of Integer)
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                selectedcurves.Add(lbxCurves.SelectedIndices(i))
            Next
            ' The autoscale redraw is followed by restoring the selection captured just above.
            Main.RedrawSynchActiveXY(True, True, False, False)
            Try
                lbxCurves.SelectedIndex = -1
                For Each i As Integer In selectedcurves
                    lbxCurves.SetSelected(i, True)
                Next
            Catch ex As Exception
            End Try
        Else
            redrawNow(False)
        End If
        btnDiscard.Enabled = True
    End Sub
#End Region

#Region "Column Values"
    'X-column of the curve
    Private Sub nudXcolumn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudXcolumn.ValueChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex < 0 Then Exit Sub
        ' The background is reset to the normal window color once a column is chosen. The new
        ' column is only stored here; nothing is reloaded or redrawn.
        nudXcolumn.BackColor = SystemColors.Window
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).xcolumn = CType(nudXcolumn.Value, Integer)
                End With
            Next
        End If
    End Sub
    'Y-column of the curve
    Private Sub nudYcolumn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudYcolumn.ValueChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex < 0 Then Exit Sub
        ' Same as the X column handler, but for the y column of every selected curve.
        nudYcolumn.BackColor = SystemColors.Window
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).ycolumn = CType(nudYcolumn.Value, Integer)
                End With
            Next
        End If
    End Sub
#End Region

#Region "Loading and deleting of Active XY"
    'set Xactive and Yactive
    Private Sub LoadCurve2FirstCol()
        ' Nothing is refreshed when Main reports that no curve was loaded.
        If Main.LoadCurve2FirstCol = False Then Exit Sub
        getGraphParameters()
        updateCurveList()
        lbxCurves.SelectedIndex = -1
        lbxCurves.SelectedIndex = lbxCurves.Items.Count - 1
        btnDiscard.Enabled = True
    End Sub
#End Region

#End Region 'Subroutines called from Buttons

#Region "Subroutines called from Tab-Buttons"

#Region "Left tab & Right tab"

    'Left Tab
    Private Sub moveLeft(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeftTab.Click
        ' Does nothing on the first tab. Otherwise the current settings are saved and drawn before
        ' the previous tab becomes active.
        If Main.ActiveTabControl.SelectedIndex <= 0 Then Exit Sub
        redrawNow(True)
        Main.ActiveTabControl.SelectedIndex -= 1
    End Sub
    'Right Tab
    Private Sub moveRight(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRightTab.Click
        ' Stops on the last tab: with three tabs, index 2 is greater than 3 - 2, so the handler
        ' returns.
        If Main.ActiveTabControl.SelectedIndex > Main.ActiveTabControl.TabCount - 2 Then Exit Sub
        redrawNow(True)
        Main.ActiveTabControl.SelectedIndex += 1
    End Sub
#End Region
#Region "Catching the actions"
    Private Sub txtXmin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtXmin.KeyDown
        ' Typing in Xmin or Xmax clears both range flags, so neither range update is held back.
        suspressXrangeUpdate = False
        suspressYrangeUpdate = False
    End Sub
    ''' <summary>
    ''' Leaving an axis box applies it with the property redraw. The suppressEvents check stops this
    ''' from running while the program itself moves focus during a refresh.
    ''' </summary>
    Private Sub txtXmin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmin.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        suspressXrangeUpdate = False
        suspressYrangeUpdate = False
        updateGraphParameters(True)
    End Sub
    Private Sub txtXmax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtXmax.KeyDown
        suspressXrangeUpdate = False
        suspressYrangeUpdate = False
    End Sub
    Private Sub txtXmax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmax.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        suspressXrangeUpdate = False
        suspressYrangeUpdate = False
        updateGraphParameters(True)
    End Sub
    Private Sub txtXcenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtXcenter.KeyDown
        ' Typing in the center box sets only the X flag; the Y flag keeps its value.
        suspressXrangeUpdate = True
    End Sub
    Private Sub txtXcenter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXcenter.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        suspressXrangeUpdate = True
        updateGraphParameters(True)
    End Sub
    Private Sub txtXspan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtXspan.KeyDown
        ' Typing in the span box sets only the Y flag; the X flag keeps its value.
        suspressYrangeUpdate = True
    End Sub
    Private Sub txtXspan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXspan.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        suspressYrangeUpdate = True
        updateGraphParameters(True)
    End Sub
    ''' <summary>
    ''' The Y range boxes set no flags; they only apply the value with the property redraw.
    ''' </summary>
    Private Sub txtYmin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYmin.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(True)
    End Sub
    Private Sub txtYmax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYmax.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(True)
    End Sub
    Private Sub txtGraphTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGraphTitle.LostFocus
        If suppressEvents Then Exit Sub
        updateGraphParameters(False)
    End Sub
    Private Sub txtXlabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXlabel.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        ' The update runs only when the label change flag is set. The flag is cleared afterwards,
        ' so merely leaving the box without an edit causes no redraw.
        If txtXlabelChanged Then
            updateGraphParameters(False)
            txtXlabelChanged = False
        End If
    End Sub
    Private Sub txtXunit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXunit.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        If txtXunitChanged Then
            updateGraphParameters(False)
            txtXunitChanged = False
        End If
    End Sub
    Private Sub txtYlabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYlabel.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        If txtYlabelChanged Then
            updateGraphParameters(False)
            txtYlabelChanged = False
        End If
    End Sub
    Private Sub txtYunit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYunit.LostFocus
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        If txtYunitChanged Then
            updateGraphParameters(False)
            txtYunitChanged = False
        End If
    End Sub

    Private Sub ckbShowLegend_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowLegend.CheckStateChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub
    Private Sub ckbShowPrefixes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowPrefixes.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub
    ''' <summary>
    ''' Font size changes use the property redraw, like the axis range boxes.
    ''' </summary>
    Private Sub cmbLabelFontSize_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLabelFontSize.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(True)
    End Sub
    Private Sub cmbGridFontSize_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGridFontSize.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(True)
    End Sub
    Private Sub cmbLegendFontSize_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLegendFontSize.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(True)
    End Sub
    Private Sub ckbLogY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbLogY.CheckedChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub
    Private Sub ckbLogX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbLogX.CheckedChanged
        ' Read-only is set before the suppressEvents check, so it follows the check box even when the program
        ' sets it.
        If ckbLogX.Checked Then
            ' X span is read-only while the x axis is logarithmic.
            txtXspan.ReadOnly = True
        Else
            txtXspan.ReadOnly = False
        End If
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbAreaExtension_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAreaExtension.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

    Private Sub cmbLegendPosition_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLegendPosition.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
        ' Read after updateGraphParameters stores the new position: legend columns can be set only
        ' for positions below 10.
        nudLegendColumns.Enabled = (Main.activeXYplot.LegendPosition < 10)
        Main.UpdateActiveGraphMenus()
    End Sub

    Private Sub nudLegendColumns_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLegendColumns.ValueChanged
        If suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        updateGraphParameters(False)
    End Sub

#End Region 'Catching the actions

#End Region 'Subroutines called from Tab-Buttons

#End Region  'Event Procedures for Controls


#Region "Accept Curves form Clipboard"
    Private Sub copyCurves()
        If lbxCurves.SelectedIndices.Count = 0 Then Exit Sub

        ' Main.copycurves is shared with the paste code and is cleared before each copy. Each
        ' selected curve is copied with copyMe into a fresh curve, in selection order.
        Main.copycurves.Clear()
        For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
            With Main.activeXYplot.CurveList
                Dim tmpcurve As New curve
                Main.copycurves.Add(tmpcurve)
                .Item(lbxCurves.SelectedIndices(i)).copyMe(Main.copycurves(i))
            End With
        Next
        getCurveParameters()
    End Sub

    'Paste curves from clipboard, AbovePosition ?
    Private Sub pasteCurves(ByVal AbovePosition As Boolean)
        ' Records whether the graph was empty before the paste; this drives the autoscale choice
        ' further down.
        Dim [single] As Boolean = (lbxCurves.Items.Count = 0)
        Dim first2Add As Integer
        ' Chooses the insert position. With no selection, curves go to the top or the end.
        ' Otherwise they go above the first selected curve or below the last one. Example: 2 and 3
        ' selected and pasting below gives position 4.
        If lbxCurves.SelectedIndex = -1 Then
            If AbovePosition Then
                first2Add = 0
            Else
                first2Add = lbxCurves.Items.Count
            End If
        Else
            If AbovePosition Then
                first2Add = lbxCurves.SelectedIndices(0)
            Else
                first2Add = lbxCurves.SelectedIndices(lbxCurves.SelectedIndices.Count - 1) + 1
            End If
        End If
        Dim lastAdded, i As Integer
        Dim firstAdded As Integer = first2Add
        ' Each paste inserts a fresh copy, so the clipboard list stays intact for later pastes.
        ' The position is raised after every insert, which keeps the clipboard order.
        For Each c As curve In Main.copycurves
            Dim tmpcurve As New curve
            c.copyMe(tmpcurve)
            Main.activeXYplot.InsertCurve(tmpcurve, first2Add)
            lastAdded = first2Add
            first2Add += 1
        Next
        ' And binds tighter than Or: the autoscale runs for the first curves pasted into an empty
        ' graph when that option is set, or for any paste when the subsequent-curves option is
        ' set.
        If [single] And Options.ckbAutoFirstCurve.Checked Or Options.ckbAutoSubsequentCurves.Checked Then 'first curve, do autoscale
            Main.RedrawSynchActiveXY(True, True, True, False)
            getGraphParameters()
        End If
        redrawNow(True)
        updateCurveList()
        Try
            lbxCurves.SelectedIndex = -1
            ' Selects the pasted range, from the first inserted index to the last. Errors while
            ' selecting are ignored.
            For i = firstAdded To lastAdded
                lbxCurves.SelectedIndex = i
            Next
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True
    End Sub
#End Region 'Accept Curves form Clipboard

End Class
