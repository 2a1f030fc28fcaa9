Imports main

' Graph Properties dialog, opened as the program opens it (Graph > Graph Properties).
Public Class GraphPropTests

    ' One fresh window holding three curves (x = i, y = i), then Graph > Graph Properties.
    Friend Shared Function Open(Optional ByVal curves As Integer = 3) As GraphProp
        NewWindow()
        ' Redrawing on property changes is switched on before the dialog opens; the tests read
        ' Plot right after each edit.
        Opt.ckbRedrawPropertiesChanged.Checked = True
        For k As Integer = 1 To curves
            ' Each file is x = i, y = i over 21 samples, and each load must succeed for later
            ' indexes to hold.
            Assert.True(M.LoadCurve(Data("c" & k & ".txt", 2)))
        Next
        M.menuGraphProperties.PerformClick()
        Application.DoEvents()
        ' The default instance is returned, the same form the menu item showed.
        Return Global.main.My.MyProject.Forms.GraphProp
    End Function

    ' Selects curves on the Curves tab, shown first.
    Private Shared Sub SelectCurves(ByVal gp As GraphProp, ByVal ParamArray idx As Integer())
        ShowTabOf(gp.lbxCurves)
        ' The list takes several selections: it is cleared first, then each index is added with
        ' SetSelected.
        gp.lbxCurves.SelectedIndex = -1
        For Each i As Integer In idx
            gp.lbxCurves.SetSelected(i, True)
        Next
    End Sub

    <Fact>
    Public Sub OpensOnActiveGraph()
        Dim gp As GraphProp = Open()
        Assert.True(gp.Visible)
        Assert.Equal(M.ActiveWindow().Text, gp.txtWindowName.Text)
        Assert.Equal(3, gp.lbxCurves.Items.Count)
        Assert.Equal(Plot.CurveList(0).title, gp.lbxCurves.Items(0))
        ' Discard is disabled until the first change is made.
        Assert.False(gp.btnDiscard.Enabled)
    End Sub

    <Fact>
    Public Sub RangeEntriesApplyAndInvalidOnesAreRejected()
        Dim gp As GraphProp = Open()
        gp.txtXmin.Text = "2"
        gp.txtXmax.Text = "8"
        ' LostFocus is raised directly because no real focus change takes place, and it applies
        ' both range boxes.
        Raise(gp, "txtXmax_LostFocus")
        Assert.Equal(2.0, Plot.Xrange.min, 6)
        Assert.Equal(8.0, Plot.Xrange.max, 6)
        Assert.True(gp.btnDiscard.Enabled)
        ' Unparsable text is marked and not stored.
        gp.txtXmin.Text = "abc"
        Raise(gp, "txtXmin_LostFocus")
        ' Bad text turns the box light yellow, and the stored minimum stays 2.
        Assert.Equal(Color.LightYellow, gp.txtXmin.BackColor)
        Assert.Equal(2.0, Plot.Xrange.min, 6)
        gp.txtXmin.Text = "1"
        gp.txtYmax.Text = "y?"
        Raise(gp, "txtYmax_LostFocus")
        Assert.Equal(Color.LightYellow, gp.txtYmax.BackColor)
        ' txtXmin was set to 1 without its own LostFocus, yet the minimum becomes 1: the bad Y
        ' entry does not stop the X boxes from being applied.
        Assert.Equal(1.0, Plot.Xrange.min, 6)
    End Sub

    <Fact>
    Public Sub CentreAndSpanSetTheXRange()
        Dim gp As GraphProp = Open()
        ' A key press in the centre box comes before its text, as a user types; the switch to
        ' centre/span entry follows it.
        Raise(gp, "txtXcenter_KeyDown", New KeyEventArgs(Keys.D1))
        gp.txtXcenter.Text = "10"
        Raise(gp, "txtXcenter_LostFocus")
        Assert.Equal(10.0, Plot.Xcenter, 6)
        Raise(gp, "txtXspan_KeyDown", New KeyEventArgs(Keys.D4))
        gp.txtXspan.Text = "4"
        Raise(gp, "txtXspan_LostFocus")
        Assert.Equal(4.0, Plot.Xspan, 6)
        ' Centre 10 with span 4 gives min = 10 - 4/2 = 8.
        Assert.Equal(8.0, Plot.Xrange.min, 6)
        ' Typing into min switches back to min/max.
        Raise(gp, "txtXmin_KeyDown", New KeyEventArgs(Keys.D0))
        gp.txtXmin.Text = "0"
        Raise(gp, "txtXmin_LostFocus")
        Assert.Equal(0.0, Plot.Xrange.min, 6)
    End Sub

    <Fact>
    Public Sub LabelsUnitsTitleAndHeadlineApplyOnLeaving()
        Dim gp As GraphProp = Open()
        gp.txtXlabel.Text = "Time"
        Raise(gp, "txtXlabel_LostFocus")
        gp.txtYunit.Text = "V"
        Raise(gp, "txtYunit_LostFocus")
        gp.txtHeadline.Text = "Say ""hi"""
        Raise(gp, "txtHeadline_LostFocus")
        Assert.Equal("Time", Plot.XLabel)
        Assert.Equal("V", Plot.Yunit)
        ' Double quotes in the headline are stored as single quotes.
        Assert.Equal("Say 'hi'", Plot.Headline)
    End Sub

    <Fact>
    Public Sub GridLogLegendAndGraphTypeFollowTheBoxes()
        Dim gp As GraphProp = Open()
        Dim grid As Boolean = Plot.ShowMajorHGrid
        ' Checkboxes apply on change; no LostFocus or OK is needed.
        gp.ckbMajorHgrid.Checked = Not grid
        Assert.Equal(Not grid, Plot.ShowMajorHGrid)
        gp.ckbLogY.Checked = True
        Assert.True(Plot.LogY)
        ' Clicked as a user does: the dialog follows CheckStateChanged, which Mono raises on a click
        ' but not when Checked is set.
        Run(gp.ckbShowLegend, "OnClick", EventArgs.Empty)
        Assert.Equal(gp.ckbShowLegend.Checked, Plot.EnableLegend)
        gp.cmbGraphType.SelectedIndex = 1
        Assert.Equal(GraphType.digital, Plot.gType)
        ' Choosing digital also shows the digital curve page and turns log Y off.
        Assert.Equal(1, gp.tbcCurveAnaDig.SelectedIndex)
        Assert.False(Plot.LogY)
    End Sub

    <Fact>
    Public Sub SeveralCurvesEditedAtOnceKeepWhatDiffers()
        Dim gp As GraphProp = Open()
        Assert.NotEqual(Plot.CurveList(0).linecolorno, Plot.CurveList(2).linecolorno)
        Dim c0 As Integer = Plot.CurveList(0).linecolorno, c2 As Integer = Plot.CurveList(2).linecolorno
        Dim t1 As String = Plot.CurveList(1).title
        SelectCurves(gp, 0, 2)
        ' Mixed values show blank; showing them writes nothing.
        Assert.Equal(-1, gp.cmbColor.SelectedIndex)
        ' The title box is disabled while several curves are selected.
        Assert.False(gp.txtCurveTitle.Enabled)
        Assert.Equal(c0, Plot.CurveList(0).linecolorno)
        gp.cmbMarkType.SelectedIndex = 3
        gp.ckbCurveVisible.Checked = False
        For Each i As Integer In {0, 2}
            Assert.Equal(3, CInt(Plot.CurveList(i).marktype))
            Assert.False(Plot.CurveList(i).visible)
        Next
        ' Curve 1 was not selected and keeps its visibility.
        Assert.True(Plot.CurveList(1).visible)
        Assert.Equal(c0, Plot.CurveList(0).linecolorno)
        Assert.Equal(c2, Plot.CurveList(2).linecolorno)
        Assert.Equal(t1, Plot.CurveList(1).title)
        ' Save As of several curves must not blank the others' file and columns.
        Dim f2 As String = Plot.CurveList(2).datafile
        SelectCurves(gp, 0, 2)
        ' Save As is cancelled at its prompt; the other curves' file and Y column must survive.
        Answer(Sub() gp.ctmCurvesSaveAs.PerformClick(), DialogResult.Cancel)
        Assert.Equal(f2, Plot.CurveList(2).datafile)
        Assert.Equal(2, Plot.CurveList(2).ycolumn)
    End Sub

    <Fact>
    Public Sub SingleCurveTitleColourAndWidth()
        Dim gp As GraphProp = Open()
        SelectCurves(gp, 1)
        gp.txtCurveTitle.Text = "renamed"
        Raise(gp, "txtCurveTitle_LostFocus")
        Assert.Equal("renamed", Plot.CurveList(1).title)
        ' The new title also replaces the list entry.
        Assert.Equal("renamed", gp.lbxCurves.Items(1))
        gp.cmbColor.SelectedIndex = 5
        Assert.Equal(5, Plot.CurveList(1).linecolorno)
        gp.cmbLineWidth.Text = "3"
        Assert.Equal(3, Plot.CurveList(1).linewidth)
        ' The width is picked from the list: 500 is no choice.
        gp.cmbLineWidth.Text = "500"
        ' The width comes only from the list entries, so typed 500 leaves 3.
        Assert.Equal(3, Plot.CurveList(1).linewidth)
    End Sub

    <Fact>
    Public Sub CurveOrderCopyPasteAndDelete()
        Dim gp As GraphProp = Open()
        Dim c2 As curve = Plot.CurveList(2)
        SelectCurves(gp, 2)
        gp.btnUpCurve.PerformClick()
        Assert.Same(c2, Plot.CurveList(1))
        ' The selection follows the moved curve to index 1.
        Assert.Equal(1, gp.lbxCurves.SelectedIndex)
        gp.btnDownCurve.PerformClick()
        Assert.Same(c2, Plot.CurveList(2))
        SelectCurves(gp, 0)
        gp.ctmCurvesCopy.PerformClick()
        gp.ctmCurvesPasteAfter.PerformClick()
        Assert.Equal(4, Plot.CurveList.Count)
        Assert.Equal(Plot.CurveList(0).title, Plot.CurveList(1).title)
        ' The pasted curve carries the same title but is a separate object.
        Assert.NotSame(Plot.CurveList(0), Plot.CurveList(1))
        SelectCurves(gp, 1, 3)
        gp.ctmCurvesDelete.PerformClick()
        ' Deleting curves 1 and 3 of four leaves two, in the list as well.
        Assert.Equal(2, Plot.CurveList.Count)
        Assert.Equal(2, gp.lbxCurves.Items.Count)
    End Sub

    <Fact>
    Public Sub NotesAddEditAndDelete()
        Dim gp As GraphProp = Open(1)
        ShowTabOf(gp.btnAddNote)
        gp.btnAddNote.PerformClick()
        Assert.Equal(1, Plot.NoteList.Count)
        ' New notes are named NOTE_ followed by a running number.
        Assert.Equal("NOTE_1", Plot.NoteList(0).title)
        Assert.True(gp.btnDiscard.Enabled)
        gp.txtNoteText.Text = "hello"
        Raise(gp, "txtNoteText_LostFocus")
        Assert.Equal("hello", Plot.NoteList(0).text)
        gp.ckbNoteItalic.Checked = True
        Assert.True(Plot.NoteList(0).italic)
        gp.btnAddNote.PerformClick()
        gp.lbxNotes.SelectedIndex = -1
        gp.lbxNotes.SetSelected(1, True)
        gp.btnUpNote.PerformClick()
        ' NOTE_2 was moved up to index 0 and remains selected, so the delete below removes it.
        Assert.Equal("NOTE_2", Plot.NoteList(0).title)
        gp.ctmNotesDelete.PerformClick()
        Assert.Single(Plot.NoteList)
        Assert.Equal("NOTE_1", Plot.NoteList(0).title)
    End Sub

    <Fact>
    Public Sub DiscardRestoresTheGraphAsOpened()
        Dim gp As GraphProp = Open()
        Dim label As String = Plot.XLabel, color1 As Integer = Plot.CurveList(1).linecolorno
        gp.txtXlabel.Text = "changed"
        Raise(gp, "txtXlabel_LostFocus")
        SelectCurves(gp, 1)
        gp.cmbColor.SelectedIndex = 7
        ShowTabOf(gp.btnAddNote)
        gp.btnAddNote.PerformClick()
        Assert.Equal("changed", Plot.XLabel)
        gp.btnDiscard.PerformClick()
        Assert.Equal(label, Plot.XLabel)
        Assert.Equal(color1, Plot.CurveList(1).linecolorno)
        ' Discard also removes the note added after opening.
        Assert.Empty(Plot.NoteList)
        Assert.Equal(label, gp.txtXlabel.Text)
        ' The boxes are refilled from the restored graph, and Discard is disabled again.
        Assert.False(gp.btnDiscard.Enabled)
    End Sub

End Class
