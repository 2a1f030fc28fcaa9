Imports System.IO
Imports main

' Jobs of the main window driven through Main's own menu items and handlers.
Public Class MainTests

    ' One fresh window with one graph; drag and drop loads one curve per file.
    Private Shared Function Fresh() As Child
        Dim w As Child = NewWindow()
        ' With all-columns switched off, each dropped file gives a single curve.
        Opt.ckbDandDallColumns.Checked = False
        Return w
    End Function

    Private Shared Function Run(ByVal name As String, ByVal ParamArray args As Object()) As Object
        ' Calls a member of the main form by name, used for handlers that the tests cannot reach
        ' directly.
        Return TestProgram.Run(M, name, args)
    End Function

    <Fact>
    Public Sub NewWindowHasFirstGraph()
        Dim w As Child = Fresh()
        Assert.StartsWith("Window_", w.Text)
        Assert.Equal(1, w.TabControl1.TabCount)
        ' The first tab is named from the title option followed by 1.
        Assert.Equal(Opt.txtTitle.Text & "1", w.TabControl1.TabPages(0).Text)
    End Sub

    <Fact>
    Public Sub LoadCurveAndAllColumnsAndRejectBadFile()
        Fresh()
        Assert.True(M.LoadCurve(Data("two.txt", 2)))
        ' All columns of a four-column file give three curves, so the total is four and the last
        ' uses column 4.
        Assert.True(M.LoadAllColumns(Data("four.txt", 4)))
        Assert.Equal(4, Plot.CurveList.Count)
        Assert.Equal(4, Plot.CurveList(3).ycolumn)
        Dim bad As String = WriteLines("bad.txt", {"1 2", "3"})
        ' Corrupt lines are refused rather than skipped, so the second line, "3", makes the load
        ' fail with one message.
        Opt.ckbIgnoreCorruptDataLines.Checked = False
        Dim ok As Boolean = True
        Dim msgs As List(Of String) = Answer(Sub() ok = M.LoadCurve(bad))
        Assert.False(ok)
        Assert.Single(msgs)
        ' The failed load leaves the curve count at four.
        Assert.Equal(4, Plot.CurveList.Count)
    End Sub

    <Fact>
    Public Sub DroppedFilesOpenNewWindow()
        Fresh()
        Run("OpenDropFiles", New Object() {New String() {Data("a.txt", 2), Data("b.txt", 2)}})
        Assert.Equal(2, M.MdiChildren.Length)
        ' The curves are titled by file name without its extension.
        Assert.Equal({"a", "b"}, {Plot.CurveList(0).title, Plot.CurveList(1).title})
    End Sub

    <Fact>
    Public Sub ReloadAndAutoReloadReadChangedFile()
        Fresh()
        Dim f As String = Data("r.txt", 2)
        M.LoadCurve(f)
        ' The file is rewritten with y scaled by 3, so sample 20 reads 60 after the reload.
        Data("r.txt", 2, 3)
        M.menuGraphReloadAll.PerformClick()
        Assert.Equal(60.0, Plot.CurveList(0).data(20).y, 6)
        Data("r.txt", 2, 5)
        ' The write time is moved forward so that the file counts as changed.
        File.SetLastWriteTime(f, Date.Now.AddMinutes(1))
        ' The menu item toggles auto-reload; this click turns it on and the click after the assert
        ' turns it off.
        M.menuSessionAutoReloadChangedData.PerformClick()
        Assert.Equal(100.0, Plot.CurveList(0).data(20).y, 6)
        M.menuSessionAutoReloadChangedData.PerformClick()
        ' A corrupt file: its curve is removed on Yes and the graph drawn without it.
        Dim f2 As String = Data("r2.txt", 2)
        M.LoadCurve(f2)
        Dim drawn As Image = M.ActiveXYplotPicturebox().Image
        WriteLines("r2.txt", {"2 x"})
        File.SetLastWriteTime(f2, Date.Now.AddMinutes(2))
        Opt.ckbIgnoreCorruptDataLines.Checked = False
        ' Yes answers the prompt about the corrupt file; the curve is removed and the graph is
        ' drawn again, so its image is replaced.
        Answer(Sub() M.menuSessionAutoReloadChangedData.PerformClick(), DialogResult.Yes)
        Assert.Single(Plot.CurveList)
        Assert.NotSame(drawn, M.ActiveXYplotPicturebox().Image)
        M.menuSessionAutoReloadChangedData.PerformClick()
    End Sub

    <Fact>
    Public Sub GraphTabsAddCopyPasteCutDuplicateDelete()
        Dim w As Child = Fresh()
        M.LoadCurve(Data("g.txt", 2))
        M.menuEditAddGraph.PerformClick()
        Assert.Equal(2, w.TabControl1.TabCount)
        w.TabControl1.SelectedIndex = 0
        M.menuEditCopyGraph.PerformClick()
        M.menuEditPasteGraph.PerformClick()
        Assert.Equal(3, w.TabControl1.TabCount)
        ' The pasted graph holds the one curve of the copied graph.
        Assert.Equal(1, Plot.CurveList.Count)
        w.TabControl1.SelectedIndex = 0
        Dim cut As TabPage = w.TabControl1.SelectedTab
        M.menuEditCutGraph.PerformClick()
        Assert.Equal(2, w.TabControl1.TabCount)
        ' The cut page is disposed, not just hidden.
        Assert.True(cut.IsDisposed)   ' no mouse message reaches a cut graph
        Assert.True(w.TabControl1.SelectedTab.Visible)
        w.TabControl1.SelectedIndex = 1
        M.menuEditDuplicateGraph.PerformClick()
        Assert.Equal(2, M.MdiChildren.Length)
        Assert.Equal("g", Plot.CurveList(0).title)
        ' Duplicating opens a second window, and the copy is drawn there.
        Assert.NotNull(M.ActiveXYplotPicturebox().Image)   ' drawn in its new window
        ' Deleting the graph asks first; Answer accepts the prompt.
        Answer(Sub() M.menuEditDeleteGraph.PerformClick())
        Assert.Equal(0, M.ActiveWindow().TabControl1.TabCount)
    End Sub

    <Fact>
    Public Sub CurveCopyPasteCutAndShowHide()
        Fresh()
        M.LoadAllColumns(Data("c.txt", 3))
        ' The submenu is filled when it opens, so the opening handler runs before an item is
        ' clicked.
        Run("ctmCopyCurve_DropDownOpening", M.ctmCopyCurve, EventArgs.Empty)
        M.ctmCopyCurve.DropDownItems(1).PerformClick()
        M.ctmPasteCurve.PerformClick()
        Assert.Equal(3, Plot.CurveList.Count)
        Assert.Equal(Plot.CurveList(1).title, Plot.CurveList(2).title)
        Run("ctmCutCurve_DropDownOpening", M.ctmCutCurve, EventArgs.Empty)
        M.ctmCutCurve.DropDownItems(0).PerformClick()
        Assert.Equal(2, Plot.CurveList.Count)
        Run("ctmShowCurves_DropDownOpening", M.ctmShowCurves, EventArgs.Empty)
        M.ctmShowCurves.DropDownItems(0).PerformClick()
        Assert.False(Plot.CurveList(0).visible)
        Run("ctmShowCurves_DropDownOpening", M.ctmShowCurves, EventArgs.Empty)
        ' Entry 5 inverts visibility: hidden curve 0 shows and curve 1 hides.
        M.ctmShowCurves.DropDownItems(5).PerformClick()   ' Invert
        Assert.True(Plot.CurveList(0).visible)
        Assert.False(Plot.CurveList(1).visible)
    End Sub

    <Fact>
    Public Sub ZoomAreasAndAutoscale()
        Fresh()
        M.LoadCurve(Data("z.txt", 2))
        M.menuViewAutoscale.PerformClick()
        Dim full As Double = Plot.Xrange.max - Plot.Xrange.min
        Opt.cmbZoomFactor.Text = "200"
        M.menuViewZoomIn.PerformClick()
        ' A zoom factor of 200 halves the X span.
        Assert.Equal(full / 2, Plot.Xrange.max - Plot.Xrange.min, 6)
        M.menuViewZoomOut.PerformClick()
        Assert.Equal(full, Plot.Xrange.max - Plot.Xrange.min, 6)
        M.menuViewPrevious.PerformClick()
        ' Previous goes back to the half span, the step before the zoom out.
        Assert.Equal(full / 2, Plot.Xrange.max - Plot.Xrange.min, 6)
        M.menuViewAutoscaleX.PerformClick()
        Assert.Equal(full, Plot.Xrange.max - Plot.Xrange.min, 6)
    End Sub

    <Fact>
    Public Sub DragRectangleZooms()
        Fresh()
        M.LoadCurve(Data("d.txt", 2))
        Dim box As PictureBox = M.ActiveXYplotPicturebox()
        Dim before As Double = Plot.Xrange.max - Plot.Xrange.min
        ' Hover values are set before the mouse handlers run, in the same order that real mouse
        ' events give.
        Run("SetHoverValues", box, EventArgs.Empty)
        Run("XYgraphPicturebox_MouseDown", box, New MouseEventArgs(MouseButtons.Left, 1, 60, 40, 0))
        Run("XYgraphPicturebox_MouseMove", box, New MouseEventArgs(MouseButtons.Left, 0, 120, 90, 0))
        Run("XyMouseUp", box, New MouseEventArgs(MouseButtons.Left, 1, 120, 90, 0))
        ' The drag from (60,40) to (120,90) makes the new X span less than half the old one.
        Assert.True(Plot.Xrange.max - Plot.Xrange.min < before / 2)
    End Sub

    <Fact>
    Public Sub CursorsShowMoveAndMakeNote()
        Fresh()
        M.LoadCurve(Data("k.txt", 2))
        M.menuGraphShowCursors.PerformClick()
        Dim tab As xyPlotTab = M.ActiveTab()
        Assert.True(tab.Cursor1.visible)
        Dim x0 As Double = tab.Cursor1.x
        ' The Right key moves cursor 1 to a larger x.
        Run("Main_KeyDown", M, New KeyEventArgs(Keys.Right))
        Assert.True(tab.Cursor1.x > x0)
        Assert.StartsWith("X:", M.lblCursor1x.Text)
        M.menuEditCreateNoteFromCursor.PerformClick()
        Assert.Equal(1, Plot.NoteList.Count)
        ' The note is placed at the x of cursor 1.
        Assert.Equal(tab.Cursor1.x, Plot.NoteList(0).xco)
    End Sub

    <Fact>
    Public Sub ArrangeColorsAndMarkers()
        Fresh()
        M.LoadAllColumns(Data("m.txt", 4))
        Plot.CurveList(0).linecolorno = 7
        M.menuGraphArrangeCurveColors.PerformClick()
        ' Colours are renumbered 0, 1, 2 in list order, whatever curve 0 had before.
        Assert.Equal({0, 1, 2}, {Plot.CurveList(0).linecolorno, Plot.CurveList(1).linecolorno, Plot.CurveList(2).linecolorno})
        M.menuGraphArrangeCurveMarkerTypes.PerformClick()
        ' Curve 1 gets marker type 2.
        Assert.Equal(CType(2, marktypes), Plot.CurveList(1).marktype)
    End Sub

    ' Rules the jobs rest on.

    <Fact>
    Public Sub BulkCommandsWithoutKeysTargetOnlyTheActiveTab()
        Dim w As Child = Fresh()
        M.menuEditAddGraph.PerformClick()
        ' With no modifier keys held, only the active tab is returned, although the window has
        ' two.
        Dim tabs As List(Of xyPlotTab) = CType(Run("GetAllTabsToChange"), List(Of xyPlotTab))
        Assert.Single(tabs)
        Assert.Same(M.ActiveTab(), tabs(0))
    End Sub

    <Fact>
    Public Sub ZoomByFactorWidensOrNarrowsAroundTheCentre()
        Fresh()
        M.LoadCurve(Data("f.txt", 2))
        Plot.Xrange = New range(0, 20)
        ' Factor 1 widens a span of 20 by 5 on each side: 0..20 becomes -5..25.
        M.ZoomByFactor(1)      ' a quarter of the span out on each side
        Assert.Equal(-5.0, Plot.Xrange.min, 6)
        Assert.Equal(25.0, Plot.Xrange.max, 6)
        M.menuSessionLockX.PerformClick()
        M.ZoomByFactor(-1)
        ' With X locked, factor -1 leaves the span at 25 - (-5) = 30.
        Assert.Equal(30.0, Plot.Xrange.max - Plot.Xrange.min, 6)
        ' The lock is undone so nothing after this step keeps it.
        M.menuSessionLockNone.PerformClick()
    End Sub

    <Fact>
    Public Sub MdiAreaSizeIsTheClientOfTheMdiFrameWithOrWithoutToolbar()
        Fresh()
        Dim client As MdiClient = M.Controls.OfType(Of MdiClient)().First()
        Assert.Equal(client.ClientSize.Width, M.mdiAreaWidth())
        Assert.Equal(client.ClientSize.Height, M.mdiAreaHeight())
        M.menuSessionShowToolbar.PerformClick()
        Application.DoEvents()
        ' The area height still matches the client after the toolbar is toggled and the layout has
        ' run.
        Assert.Equal(client.ClientSize.Height, M.mdiAreaHeight())
        M.menuSessionShowToolbar.PerformClick()
    End Sub

    <Fact>
    Public Sub NewGraphsTakeSynchronisedRange()
        Fresh()
        M.LoadCurve(Data("s.txt", 2))
        M.menuSessionSynchXRange.PerformClick()
        Plot.Xrange = New range(3, 7)
        ' Synchronisation passes 3..7 on to the other graphs before a new one is added.
        M.RedrawSynchActiveXY(False, False, False, False)
        M.menuEditAddGraph.PerformClick()
        Assert.Equal(3.0, Plot.Xrange.min, 6)
        ' The new graph takes over the synchronised 3..7 range.
        Assert.Equal(7.0, Plot.Xrange.max, 6)
        ' Synchronisation is switched off again.
        M.menuSessionSynchNoneRange.PerformClick()
    End Sub

End Class
