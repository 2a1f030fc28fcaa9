' Runs the graph property window's context-menu actions for curves and notes, and the editor
' controls for notes on Main.activeXYplot. Selecting notes in lbxNotes calls getNoteParameters
' with suppressEvents set, which loads the editor from the plot's NoteList. Each editor control's
' handler then writes its value to every selected note, enables btnDiscard and redraws. The code
' assumes list box index and NoteList index match. Main.CopyNotes is the note clipboard:
' CopyNotesToCopyList fills it and PasteFromNotes inserts new notes built from it.
Option Strict On

Imports main.IO

Partial Public Class GraphProp
    Inherits System.Windows.Forms.Form

#Region "paste fcts"

    ''' <summary>
    ''' Inserts a new Note, filled from each clipboard entry, into the active plot. With no
    ''' selection, paste-before inserts at 0 and paste-after appends at Items.Count. With a
    ''' selection, for example indices {2,5}, paste-before inserts at 2 and paste-after inserts at
    ''' 6, just past the last selected note. Because each clipboard entry is copied into a fresh
    ''' Note, the clipboard can be pasted more than once.
    ''' </summary>
    Private Sub PasteFromNotes(ByVal beforeActiveNote As Boolean)

        Dim copiedNote As Note
        Dim nonotes As Boolean = lbxNotes.Items.Count = 0
        Dim i As Integer
        If lbxNotes.SelectedIndex = -1 Then
            If beforeActiveNote Then
                i = 0
            Else
                i = lbxNotes.Items.Count
            End If
        Else
            If beforeActiveNote Then
                i = lbxNotes.SelectedIndices(0)
            Else
                i = lbxNotes.SelectedIndices(lbxNotes.SelectedIndices.Count - 1) + 1
            End If
        End If

        Dim iend As Integer
        Dim istart As Integer = i
        ' Each note goes in at i and i then advances, so the pasted block keeps the clipboard's
        ' order. istart and iend mark the first and last inserted positions.
        For Each copiedNote In Main.CopyNotes
            Dim note2 As New Note
            copiedNote.copyMe(note2)
            Main.activeXYplot.InsertNote(note2, i)
            iend = i
            i += 1
        Next
        redrawNow(True)
        updateNoteList()
        Try
            ' Clearing the selection and then setting SelectedIndex for each index leaves the
            ' whole pasted range selected. This relies on SelectedIndex adding to the selection in
            ' a multi-select list box. Index errors are swallowed.
            lbxNotes.SelectedIndex = -1
            For ix As Integer = istart To iend
                lbxNotes.SelectedIndex = ix
            Next
        Catch ex As Exception
        End Try
        ' The plot has changed, so the change can be reverted from the backup.
        btnDiscard.Enabled = True
    End Sub

    Private Sub ctmCurvesCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesCopy.Click
        copyCurves()
    End Sub

    Private Sub ctmCurvesCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesCut.Click
        ' The curves are copied before they are deleted, so the clipboard receives them first.
        copyCurves()
        DeleteCurve()
    End Sub

    Private Sub ctmCurvesPasteAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesPasteAfter.Click
        pasteCurves(False)
    End Sub

    Private Sub ctmCurvesSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesSelAll.Click
        ' Setting SelectedIndex once per item selects every curve, again relying on the
        ' multi-select list box adding to the selection.
        For ix As Integer = 0 To lbxCurves.Items.Count - 1
            lbxCurves.SelectedIndex = ix
        Next
    End Sub


    Private Sub ctmCurvesPasteBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesPasteBefore.Click
        pasteCurves(True)
    End Sub

    Private Sub ctmCurvesDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesDelete.Click
        confirmDeleteCurve()
    End Sub

    Private Sub ctmCurvesNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesNew.Click
        addNewCurve()
    End Sub
    Private Sub ctmCurvesSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesSaveAs.Click
        SaveCurveData()
    End Sub

    Private Sub ctmCurvesLoad2Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesLoad2Col.Click
        LoadCurve2FirstCol()
    End Sub

    Private Sub ctmCurvesLoadSelectCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesLoadSelectCol.Click
        LoadCurve()
    End Sub

    Private Sub ctmCurvesReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesReload.Click
        ReloadCurves()
    End Sub

    Private Sub ctmCurvesEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesEdit.Click
        editCurve()
    End Sub

    Private Sub ctmCurvesInvertSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesInvertSelection.Click
        InvertCurveSelection()
    End Sub

    ''' <summary>
    ''' Flips the selection state of every curve. For example, with 4 items and {1,3} selected, the
    ''' result is {0,2}.
    ''' </summary>
    Private Sub InvertCurveSelection()
        'create a list of all the indices that are selected
        Dim ilistTo0Deselected As New List(Of Integer)
        ' The selected indices are copied into a list first because setting SelectedIndex to -1
        ' empties SelectedIndices.
        For i2 As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
            ilistTo0Deselected.Add(lbxCurves.SelectedIndices(i2))
        Next
        lbxCurves.SelectedIndex = -1
        For i2 As Integer = 0 To lbxCurves.Items.Count - 1
            If Not ilistTo0Deselected.Contains(i2) Then
                lbxCurves.SelectedIndex = i2
            End If
        Next
    End Sub

    Private Sub btnPrevWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevWindow.Click
        ' TopMost is forced on while another window is activated, so this window stays above it
        ' during the switch. Afterwards TopMost goes back to the user's "on top" option. If
        ' PrevWindow returns Nothing, only the TopMost setting changes.
        Me.TopMost = True
        Dim targetWindow As Form = Main.PrevWindow()
        If targetWindow IsNot Nothing Then targetWindow.Activate()
        Me.TopMost = Options.ckbGraphPropOnTop.Checked
    End Sub

    Private Sub btnNextWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextWindow.Click
        Me.TopMost = True
        ' Same as the previous-window handler, but it moves to the next window.
        Dim targetWindow As Form = Main.NextWindow()
        If targetWindow IsNot Nothing Then targetWindow.Activate()
        Me.TopMost = Options.ckbGraphPropOnTop.Checked
    End Sub

    Private Sub ctmCurvesLoadMultiCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesLoadMultiCol.Click
        LoadMultipleCurves()
    End Sub

    Private Sub ctmCurvesLoadAllCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCurvesLoadAllCol.Click
        LoadAllColumns()
    End Sub

#End Region

#Region "curve parameters"
    Private Sub ckbShowCurveInLegend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbShowCurveInLegend.CheckedChanged
        ' suppressEvents is set while the form loads values into its controls. This check keeps
        ' those loads from being written back into the curves.
        If Me.suppressEvents Then Exit Sub
        ' inLegend is applied to every selected curve. The redraw below runs even when no curve is
        ' selected.
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(ii)).inLegend = ckbShowCurveInLegend.Checked
                End With 'CurveList
            Next ii
        End If

        redrawNoPropChange()

    End Sub

    ''' <summary>
    ''' Reverts all edits by copying globalBackup back into the active plot, then redrawing and
    ''' reloading every control from the restored plot.
    ''' </summary>
    Private Sub btnDiscard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscard.Click
        'called when discard changes is clicked
        globalBackup.copyMe(Main.activeXYplot)
        Main.RedrawSynchActiveXY(False, False, True, False, False, True)
        get_all_graphdata(True, True)
    End Sub
#End Region

#Region "notes"
    Private Sub ctmNotesNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesNew.Click
        AddNewNote()
    End Sub

    ''' <summary>
    ''' Appends a note named from the count after the append. For example, with 3 existing notes the
    ''' new one is titled "NOTE_4" with text "N4", lands at index 3 (k - 1), and becomes the only
    ''' selected note.
    ''' </summary>
    Friend Sub AddNewNote()
        Dim k As Integer = Main.activeXYplot.NoteList.Count + 1
        Dim newnote As New Note
        newnote.title = "NOTE_" + k.ToString
        newnote.text = "N" + k.ToString
        Main.activeXYplot.AddNote(newnote)
        updateNoteList()
        Try
            ' The selection is cleared first, so only the new note ends up selected. If the index
            ' is out of range, the exception is swallowed.
            lbxNotes.SelectedIndex = -1
            lbxNotes.SelectedIndex = k - 1
        Catch ex As Exception

        End Try

        redrawNoPropChange()
        ' The graph menus are refreshed because the set of notes has changed.
        Main.UpdateActiveGraphMenus()
        btnDiscard.Enabled = True
    End Sub

    Private Sub ctmNotesDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesDelete.Click
        ' Does nothing when no note is selected.
        If lbxNotes.SelectedIndex < 0 Then Exit Sub
        RemoveNote()
    End Sub

    ''' <summary>
    ''' Deletes every selected note, rebuilds the list and editor, and then selects the note that
    ''' now sits where the first deleted note was.
    ''' </summary>
    Private Sub RemoveNote()

        If lbxNotes.SelectedIndex < 0 Then Exit Sub
        Dim latestselected As Integer
        Try
            ' Remembers the first selected index. The selection is restored relative to it after
            ' the deletion.
            latestselected = lbxNotes.SelectedIndices(0)
        Catch ex As Exception
            latestselected = -1
        End Try

        ' Deletes from the highest selected index down to the lowest, so each deletion leaves the
        ' lower indices still to be deleted unchanged. For example, with {1,4} selected, index 4
        ' is removed before index 1.
        For ii As Integer = lbxNotes.SelectedIndices.Count - 1 To 0 Step -1
            Main.activeXYplot.DelNote(lbxNotes.SelectedIndices(ii))
        Next
        ' The list is rebuilt both before and after the redraw, so the parameter save and the
        ' later reload both see the current notes.
        updateNoteList()
        SaveGraphParameters()
        Main.RedrawSynchActiveXY(False, False, False, False)
        getGraphParameters()
        updateNoteList()
        getNoteParameters()

        Try
            lbxNotes.SelectedIndex = -1
            ' Selects the note that now occupies the old first-selected slot, or the last note if
            ' fewer remain. For example, with 5 notes and {3,4} deleted, Min(3, 2) selects index
            ' 2. If no notes remain, Min gives -1 and nothing is selected.
            lbxNotes.SelectedIndex = Math.Min(latestselected, lbxNotes.Items.Count - 1)
        Catch ex As Exception
        End Try

        ' The cursor window, when visible, is refreshed from the changed graph, as are the cursors
        ' on the active tab.
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
        Main.UpdateActiveGraphMenus()


        Main.UpdateCursors(Main.ActiveTab)
        btnDiscard.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the note editor from the selected notes and sets which controls and menu items are
    ''' enabled. The first selected note goes to MainNoteInCompare and the rest to
    ''' initializeNoteCompare. For each field, nc's common flag then decides whether the control
    ''' shows the value or a blank, indeterminate or gray state that marks mixed values. Callers
    ''' that must not write values back set suppressEvents before calling.
    ''' </summary>
    Friend Sub getNoteParameters()

        Dim anythingSelected As Boolean = False
        If lbxNotes.SelectedIndex >= 0 Then
            Dim nc As New NoteCompare
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
            With Main.activeXYplot.NoteList
                If ii = 0 Then
                    MainNoteInCompare(.Item(lbxNotes.SelectedIndices(ii)), nc)
                Else
                    initializeNoteCompare(.Item(lbxNotes.SelectedIndices(ii)), nc)
                End If
             End With
            Next
            anythingSelected = True
            With nc
                If .Commontitle Then
                    txtNoteTitle.Text = .title
                Else
                    txtNoteTitle.Text = ""
                End If
                If .Commontext Then
                    txtNoteText.Text = .text
                Else
                    txtNoteText.Text = ""
                End If
                If .commonvisible Then
                    ckbNoteVisible.Checked = .visible
                    uncheckbox(ckbNoteVisible)
                Else
                    ckbNoteVisible.CheckState = CheckState.Indeterminate
                End If
                If .commonfontsize Then
                    cmbNoteFontSize.Text = CStr(.fontsize)
                Else
                    cmbNoteFontSize.SelectedIndex = -1
                End If
                If .commonorientation Then
                    ' Orientation is stored 1-based and the combo box is 0-based. For example,
                    ' orientation 1 shows as item 0. The orientation handler adds 1 back.
                    cmbNoteOrientation.SelectedIndex = .orientation - 1
                Else
                    cmbNoteOrientation.SelectedIndex = -1
                End If
                ' A location is shown only when all selected notes share it and it lies within
                ' 0..100. Otherwise the box shows 0 on a gray background.
                If .commonxloc And .xloc >= 0 And .xloc <= 100 Then
                    nudNoteXloc.Value = CDec(.xloc)
                    nudNoteXloc.BackColor = SystemColors.Window
                Else
                    nudNoteXloc.Value = 0
                    nudNoteXloc.BackColor = Color.Gray
                End If
                If .commonyloc And .yloc >= 0 And .yloc <= 100 Then
                    nudNoteYloc.Value = CDec(.yloc)
                    nudNoteYloc.BackColor = SystemColors.Window
                Else
                    nudNoteYloc.Value = 0
                    nudNoteYloc.BackColor = Color.Gray
                End If
                If .commonxco Then
                    ' Coordinates are shown in axis units: the stored value divided by the axis
                    ' scale, rounded to 3 decimals, with the axis suffix appended. For example,
                    ' xco 0.0025 with AxisScaleX 0.001 displays "2.500" plus the suffix.
                    txtNoteXco.Text = (Math.Round(.xco / Main.activeXYplot.AxisScaleX, 3)).ToString("f3") & Main.activeXYplot.Xsuffix
                    lblNoteXunit.Text = Main.activeXYplot.Xunit
                    txtNoteXco.BackColor = SystemColors.Window
                Else
                    ' For differing coordinates, the box shows "0" on gray and the unit label
                    ' shows ".".
                    txtNoteXco.Text = "0"
                    lblNoteXunit.Text = "."
                    txtNoteXco.BackColor = Color.Gray
                End If
                If .commonyco Then
                    txtNoteYco.Text = (Math.Round(.yco / Main.activeXYplot.AxisScaleY, 3)).ToString("f3") & Main.activeXYplot.Ysuffix
                    lblNoteYunit.Text = Main.activeXYplot.Yunit
                    txtNoteYco.BackColor = SystemColors.Window
                Else
                    txtNoteYco.Text = "0"
                    lblNoteYunit.Text = "."
                    txtNoteYco.BackColor = Color.Gray
                End If
                If .commonusecoordinates Then
                    ckbNoteUseCoordinates.Checked = .usecoordinates
                    uncheckbox(ckbNoteUseCoordinates)
                Else
                    ckbNoteUseCoordinates.CheckState = CheckState.Indeterminate
                End If
                If .commontransparent Then
                    ckbNoteTransparent.Checked = .transparent
                    uncheckbox(ckbNoteTransparent)
                Else
                    ckbNoteTransparent.CheckState = CheckState.Indeterminate
                End If
                If .commonshowarrow Then
                    ckbNoteShowArrow.Checked = .showarrow
                    uncheckbox(ckbNoteShowArrow)
                Else
                    ckbNoteShowArrow.CheckState = CheckState.Indeterminate
                End If
                If .commonitalic Then
                    ckbNoteItalic.Checked = .italic
                    uncheckbox(ckbNoteItalic)
                Else
                    ckbNoteItalic.CheckState = CheckState.Indeterminate
                End If
            End With

        End If

        ckbNoteVisible.Enabled = anythingSelected
        ckbNoteUseCoordinates.Enabled = anythingSelected
        ckbNoteShowArrow.Enabled = anythingSelected
        ckbNoteTransparent.Enabled = anythingSelected
        ckbNoteItalic.Enabled = anythingSelected

        ' The title box is editable only for a single selection, because its handler writes the
        ' same title to every selected note.
        txtNoteTitle.Enabled = anythingSelected And lbxNotes.SelectedIndices.Count = 1
        cmbNoteFontSize.Enabled = anythingSelected
        cmbNoteOrientation.Enabled = anythingSelected
        txtNoteText.Enabled = anythingSelected
        ' Percentage location and axis coordinates are mutually exclusive. The use-coordinates
        ' checkbox decides which pair of boxes is enabled.
        nudNoteXloc.Enabled = anythingSelected And Not ckbNoteUseCoordinates.Checked
        nudNoteYloc.Enabled = anythingSelected And Not ckbNoteUseCoordinates.Checked
        txtNoteXco.Enabled = anythingSelected And ckbNoteUseCoordinates.Checked
        txtNoteYco.Enabled = anythingSelected And ckbNoteUseCoordinates.Checked

        ctmNotesDelete.Enabled = anythingSelected
        ctmNotesCopy.Enabled = anythingSelected
        ctmNotesCut.Enabled = anythingSelected

        ' Paste-after needs only a non-empty clipboard. Paste-before also needs at least one note
        ' in the list.
        ctmNotesPasteAfter.Enabled = Main.CopyNotes.Count > 0
        ctmNotesPasteBefore.Enabled = Main.CopyNotes.Count > 0 And lbxNotes.Items.Count > 0

        ' Up is enabled when the first selected note is not at index 0. Down is enabled when the
        ' last selected note is not the final item.
        If lbxNotes.SelectedIndex >= 0 Then
            If lbxNotes.SelectedIndices(0) > 0 Then
                btnUpNote.Enabled = True
            Else
                btnUpNote.Enabled = False
            End If
            Dim lastindex, lastselected As Integer
            lastselected = lbxNotes.SelectedIndices(lbxNotes.SelectedIndices.Count - 1)
            lastindex = lbxNotes.Items.Count - 1
            If lastselected < lastindex Then
                btnDownNote.Enabled = True
            Else
                btnDownNote.Enabled = False
            End If
        Else
            btnUpNote.Enabled = False
            btnDownNote.Enabled = False
        End If

    End Sub

    Private Sub ckbNoteVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNoteVisible.CheckedChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).visible = ckbNoteVisible.Checked
                End With
            Next ii
        End If

        lbxNotes.Refresh()

        redrawNoPropChange()
    End Sub
    ''' <summary>
    ''' Draws each note title, using dark gray for hidden notes. The guards skip indices outside the
    ''' list box or outside NoteList, which can differ in length while the list is being rebuilt.
    ''' </summary>
    Private Sub lbxNotes_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbxNotes.DrawItem
        If e.Index < 0 Then Exit Sub
        If e.Index >= lbxNotes.Items.Count Then Exit Sub
        If Main.activeXYplot Is Nothing Then Exit Sub
        If e.Index >= Main.activeXYplot.NoteList.Count Then Exit Sub
        Dim itemText As String = lbxNotes.Items(e.Index).ToString()
        e.DrawBackground()
        Dim vis As Boolean = Main.activeXYplot.NoteList(e.Index).visible
        Dim sBrush As System.Drawing.Brush
        If vis Then
            ' A new brush is created for each item and disposed after drawing.
            sBrush = New SolidBrush(e.ForeColor)
        Else
            sBrush = New SolidBrush(Color.DarkGray)
        End If
        e.Graphics.DrawString(itemText, lbxNotes.Font, sBrush, e.Bounds)
        sBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes each owner-drawn item to its title text measured in the list box font.
    ''' </summary>
    Private Sub lbxNotes_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles lbxNotes.MeasureItem
        Dim itemText As String = lbxNotes.Items(e.Index).ToString()
        Dim itemSize As SizeF = e.Graphics.MeasureString(itemText, lbxNotes.Font)
        e.ItemHeight = CInt(itemSize.Height)
        e.ItemWidth = CInt(itemSize.Width)
    End Sub

    ''' <summary>
    ''' A double-click toggles the visibility checkbox. Its CheckedChanged handler then applies the
    ''' change to all selected notes.
    ''' </summary>
    Private Sub lbxNotes_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxNotes.MouseDoubleClick
        If lbxNotes.SelectedIndex < 0 Then Exit Sub
        ckbNoteVisible.Checked = Not ckbNoteVisible.Checked
    End Sub

    Private Sub lbxNotes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxNotes.SelectedIndexChanged
        ' Handlers are suppressed while the editor is filled, so loading a control's value does
        ' not write it back into the notes.
        Me.suppressEvents = True
        getNoteParameters()
        Me.suppressEvents = False
    End Sub

    Private Sub txtNoteTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoteTitle.TextChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            ' Double quotes are turned into single quotes. Setting Text here raises TextChanged
            ' again, but the second pass finds no quotes, so it changes nothing.
            txtNoteTitle.Text = txtNoteTitle.Text.Replace(Chr(34), "'")
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    ' The title is written to the notes on every keystroke. The list box text is
                    ' updated only when the box loses focus.
                    .Item(lbxNotes.SelectedIndices(ii)).title = txtNoteTitle.Text
                End With
            Next
        End If

    End Sub

    Private Sub txtNoteTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteTitle.LostFocus
        If Me.suppressEvents Then Exit Sub
        writeNoteTitlesToLbx()
    End Sub
    ''' <summary>
    ''' Copies the title box text into the list box entries of all selected notes, then refreshes
    ''' the list and the graph.
    ''' </summary>
    Private Sub writeNoteTitlesToLbx()
        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                lbxNotes.Items(lbxNotes.SelectedIndices(ii)) = txtNoteTitle.Text
            Next
        End If
        lbxNotes.Refresh()
        redrawNoPropChange()
    End Sub


    Private Sub txtNoteText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteText.LostFocus
        If Me.suppressEvents Then Exit Sub
        btnDiscard.Enabled = True
        ' Note text is already stored per keystroke. On leaving the box, only the graph parameters
        ' are updated.
        updateGraphParameters(False)
    End Sub
    Private Sub txtNoteText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteText.TextChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            ' As with the title, double quotes become single quotes before the text is stored.
            txtNoteText.Text = txtNoteText.Text.Replace(Chr(34), "'")
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).text = txtNoteText.Text
                End With
            Next
        End If
    End Sub


    Private Sub cmbNoteFontSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNoteFontSize.TextChanged
        If Me.suppressEvents Then Exit Sub
        Dim fs As Double
        ' Unparsable values, or sizes outside 6..100, mark the box yellow and are not applied.
        ' CInt rounds to even, so 10.5 becomes 10 and 11.5 becomes 12.
        If parseEng(Me.cmbNoteFontSize.Text, fs) Then
            If fs < 6 Or fs > 100 Then
                cmbNoteFontSize.BackColor = Color.LightYellow 'doesn't matter
                Exit Sub
            Else
                cmbNoteFontSize.BackColor = SystemColors.Window
            End If
        Else
            cmbNoteFontSize.BackColor = Color.LightYellow
            Exit Sub
        End If

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).fontsize = CInt(fs)
                End With
            Next
        End If

        redrawNoPropChange()
    End Sub
    Private Sub nudNoteXloc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNoteXloc.ValueChanged
        If Me.suppressEvents Then Exit Sub
        ' The box's Decimal value is widened to Double and stored as xloc for each selected note.
        Dim fs As Double = nudNoteXloc.Value
        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).xloc = fs
                End With
            Next
        End If
        redrawNoPropChange()
        ' The editor is reloaded after the redraw so the coordinate boxes reflect the new
        ' location.
        getNoteParameters() 'to have yco and xco updated
    End Sub

    Private Sub nudNoteYloc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNoteYloc.ValueChanged
        If Me.suppressEvents Then Exit Sub
        ' Same as the x location handler, but it sets yloc.
        Dim fs As Double = nudNoteYloc.Value
        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).yloc = fs
                End With
            Next
        End If
        redrawNoPropChange()
        getNoteParameters() 'to have yco and xco updated
    End Sub

    Private Sub ckbNoteUseCoordinates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNoteUseCoordinates.CheckedChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).usecoordinates = ckbNoteUseCoordinates.Checked
                End With
            Next ii
        End If

        ' Enables whichever pair of position inputs matches the new mode.
        nudNoteXloc.Enabled = Not ckbNoteUseCoordinates.Checked
        nudNoteYloc.Enabled = Not ckbNoteUseCoordinates.Checked
        txtNoteXco.Enabled = ckbNoteUseCoordinates.Checked
        txtNoteYco.Enabled = ckbNoteUseCoordinates.Checked

        redrawNoPropChange()

    End Sub
    Private Sub cmbNoteOrientation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNoteOrientation.SelectedIndexChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    ' Converts the 0-based combo index back to the 1-based orientation. Selecting
                    ' nothing (-1) would store 0.
                    .Item(lbxNotes.SelectedIndices(ii)).orientation = cmbNoteOrientation.SelectedIndex + 1
                End With
            Next
        End If

        redrawNoPropChange()
    End Sub
    Private Sub tabControlGraphProp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlGraphProp.SelectedIndexChanged
        ' Remembers the open tab on Main.
        Main.LastGraphPropTabOpen = Me.tabControlGraphProp.SelectedIndex
    End Sub
    Private Sub btnAddNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNote.Click
        AddNewNote()
    End Sub

    Private Sub ckbNoteShowArrow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNoteShowArrow.CheckedChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).showarrow = ckbNoteShowArrow.Checked
                End With
            Next ii
        End If

        redrawNoPropChange()
    End Sub

    Private Sub ckbNoteTransparent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNoteTransparent.CheckedChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).transparent = ckbNoteTransparent.Checked
                End With
            Next ii
        End If

        redrawNoPropChange()
    End Sub

    Private Sub txtNoteXco_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteXco.LostFocus
        If Me.suppressEvents Then Exit Sub
        handleNoteCoordinates()
        redrawNoPropChange()
        getNoteParameters() 'to have yco and xco updated
    End Sub

    ''' <summary>
    ''' Parses the x coordinate box. An unparsable value marks it yellow and nothing is stored. A
    ''' valid value becomes xco on every selected note, and the caller then redraws and reloads the
    ''' editor, which rewrites the box in axis units.
    ''' </summary>
    Private Sub handleNoteCoordinates()
        Dim newval As Double
        If parseEng(txtNoteXco.Text, newval) Then
            txtNoteXco.BackColor = SystemColors.Window
        Else
            txtNoteXco.BackColor = Color.LightYellow
            Exit Sub
        End If

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).xco = newval
                End With
            Next
        End If
    End Sub

    Private Sub txtNoteYco_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoteYco.LostFocus
        If Me.suppressEvents Then Exit Sub
        handleNoteYcoordinates()
        redrawNoPropChange()
        getNoteParameters() 'to have yco and xco updated
    End Sub

    ''' <summary>
    ''' Same as the x coordinate parser, but it stores yco.
    ''' </summary>
    Private Sub handleNoteYcoordinates()
        Dim newval As Double
        If parseEng(txtNoteYco.Text, newval) Then
            txtNoteYco.BackColor = SystemColors.Window
        Else
            txtNoteYco.BackColor = Color.LightYellow
            Exit Sub
        End If
        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).yco = newval
                End With
            Next
        End If
    End Sub

    Private Sub ctmNotesSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesSelAll.Click
        ' Selects every note by adding one index at a time.
        For ix As Integer = 0 To lbxNotes.Items.Count - 1
            lbxNotes.SelectedIndex = ix
        Next
    End Sub

    Private Sub ctmNotesInvertSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesInvertSelection.Click
        InvertNoteSelection()
    End Sub
    ''' <summary>
    ''' Flips the note selection, the same way as for curves. For example, {0} out of 3 becomes
    ''' {1,2}.
    ''' </summary>
    Private Sub InvertNoteSelection()
        'create a list of all the indices that are selected
        Dim ilistTo0Deselected As New List(Of Integer)
        For i2 As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
            ilistTo0Deselected.Add(lbxNotes.SelectedIndices(i2))
        Next
        lbxNotes.SelectedIndex = -1
        For i2 As Integer = 0 To lbxNotes.Items.Count - 1
            If Not ilistTo0Deselected.Contains(i2) Then
                lbxNotes.SelectedIndex = i2
            End If
        Next
    End Sub

    Private Sub CopyNotesToCopyList()
        ' An empty selection leaves the existing clipboard untouched.
        If lbxNotes.SelectedIndices.Count = 0 Then Exit Sub
        'Clear the copy list first
        Main.CopyNotes.Clear()

        For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
            With Main.activeXYplot.NoteList
                Dim nt As New Note
                ' The clipboard is cleared first, so CopyNotes(ii) is the Note just added for
                ' selected index ii. Each selected note is copied into its own new Note.
                Main.CopyNotes.Add(nt)
                .Item(lbxNotes.SelectedIndices(ii)).copyMe(Main.CopyNotes(ii))
            End With
        Next
        ' The editor is reloaded so the paste menu items become enabled now that the clipboard has
        ' entries.
        getNoteParameters()
    End Sub

    Private Sub ctmNotesPasteBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesPasteBefore.Click
        PasteFromNotes(True)
    End Sub

    Private Sub ctmNotesPasteAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesPasteAfter.Click
        PasteFromNotes(False)
    End Sub

    Private Sub ctmNotesCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesCopy.Click
        CopyNotesToCopyList()
    End Sub

    Private Sub ctmNotesCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNotesCut.Click
        ' The notes are copied before RemoveNote deletes them.
        CopyNotesToCopyList()
        RemoveNote()
    End Sub

    Private Sub ckbNoteItalic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNoteItalic.CheckedChanged
        If Me.suppressEvents Then Exit Sub

        If lbxNotes.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
                With Main.activeXYplot.NoteList
                    .Item(lbxNotes.SelectedIndices(ii)).italic = ckbNoteItalic.Checked
                End With
            Next
        End If

        redrawNoPropChange()
    End Sub

    ''' <summary>
    ''' Moves the selected notes down one place by swapping each with the note after it. Nothing
    ''' happens when no note is selected or when the last selected note is already the final item.
    ''' </summary>
    Private Sub btnDownNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownNote.Click
        If lbxNotes.SelectedIndices.Count < 1 Then Exit Sub
        Dim niAct As Integer = lbxNotes.SelectedIndices(lbxNotes.SelectedIndices.Count - 1)
        Dim maxindex As Integer = lbxNotes.Items.Count - 1
        If niAct >= maxindex Then Exit Sub
        ' The selected indices are saved because updateNoteList rebuilds the list and loses the
        ' selection.
        Dim curvegroup As New List(Of Integer)
        For ii As Integer = 0 To lbxNotes.SelectedIndices.Count - 1
            curvegroup.Add(lbxNotes.SelectedIndices(ii))
        Next
        Dim niTo As Integer
        niTo = lbxNotes.SelectedIndex
        ' Swaps from the last selected note upward, so a contiguous block moves intact. For
        ' example, in A B C D with {1,2} selected, swapping 2 with 3 gives A B D C, and then
        ' swapping 1 with 2 gives A D B C.
        For ii As Integer = lbxNotes.SelectedIndices.Count - 1 To 0 Step -1
            niTo = lbxNotes.SelectedIndices(ii)
            Dim selNote As Note = Main.activeXYplot.NoteList(niTo + 1)
            Main.activeXYplot.NoteList(niTo + 1) = Main.activeXYplot.NoteList(niTo)
            Main.activeXYplot.NoteList(niTo) = selNote
        Next
        updateNoteList()
        getNoteParameters()
        Try
            lbxNotes.SelectedIndex = -1
            For Each ni As Integer In curvegroup
                ' Reselects each moved note at its new index, one below its old one.
                lbxNotes.SetSelected(ni + 1, True)
            Next
        Catch ex As Exception
        End Try
        btnDiscard.Enabled = True

        updateGraphParameters(False)
    End Sub

#End Region

End Class
