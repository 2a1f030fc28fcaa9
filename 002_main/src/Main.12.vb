' Toolbar and status-bar handlers of the main form restyle plotted graphs: they reorder graph
' tabs, set the legend position, grid, label and background options, rebuild the curve and note
' visibility drop-downs, and switch the two measurement cursors between presets. Most style
' handlers follow one pattern. They fetch the target tabs from GetAllTabsToChange and return if
' there are none. Then they change each tab's xyGraph and redraw either each tab on its own or,
' when SynchWindowsEnabled is set, once through RedrawSynchActiveXY after the loop. Cursor
' handlers end by calling UpdateCursors for each tab and refresh CursorProp only when it is
' visible, while several buttons just forward to a menu item's PerformClick so both paths run the
' same handler.
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading.Thread


Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Forwards to the View menu's zoom-out item so the toolbar and the menu share one code path.
    ''' </summary>
    Private Sub butZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butZoomOut.Click
        menuViewZoomOut.PerformClick()
    End Sub

    ''' <summary>
    ''' Moves the active graph tab one place left by swapping it with its neighbour, then decrements
    ''' SelectedIndex so the same graph stays selected; e.g. active index 2 is swapped with 1 and
    ''' the selection becomes 1. At index 0 nothing moves, but menus and cursors are still
    ''' refreshed.
    ''' </summary>
    Private Sub butGraphLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGraphLeft.Click
        If ActiveTabIndex() > 0 Then
            swapTabPages(ActiveTabIndex(), ActiveTabIndex() - 1)
            With ActiveTabControl()
                .SelectedIndex = .SelectedIndex - 1
            End With
        End If

        ' Runs whether or not a swap happened, so menu state, cursors and the cursor property
        ' window match the tab that is now selected.
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Mirror of butGraphLeft_Click: the last tab (index TabCount - 1) cannot move right; otherwise
    ''' it swaps with index + 1 and the selection follows it.
    ''' </summary>
    Private Sub butGraphRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGraphRight.Click
        If ActiveTabIndex() < ActiveTabControl.TabCount - 1 Then
            swapTabPages(ActiveTabIndex(), ActiveTabIndex() + 1)
            With ActiveTabControl()
                .SelectedIndex = .SelectedIndex + 1
            End With
        End If

        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub


    ''' <summary>
    ''' Each of the eight width buttons passes its own number straight to setAllLineWidths.
    ''' </summary>
    Private Sub butLineWidth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth1.Click
        setAllLineWidths(1)
    End Sub

    Private Sub butLineWidth2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth2.Click
        setAllLineWidths(2)
    End Sub

    Private Sub butLineWidth3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth3.Click
        setAllLineWidths(3)
    End Sub

    Private Sub butLineWidth4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth4.Click
        setAllLineWidths(4)
    End Sub

    Private Sub butLineWidth5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth5.Click
        setAllLineWidths(5)
    End Sub

    Private Sub butLineWidth6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth6.Click
        setAllLineWidths(6)
    End Sub

    Private Sub butLineWidth7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth7.Click
        setAllLineWidths(7)
    End Sub

    Private Sub butLineWidth8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLineWidth8.Click
        setAllLineWidths(8)
    End Sub


    ''' <summary>
    ''' Applies one legend placement code to every tab from GetAllTabsToChange. Code 0 only disables
    ''' the legend and leaves LegendPosition as it was. Codes 1 to 13 come from the legend buttons
    ''' below; they both set the position and enable the legend.
    ''' </summary>
    Private Sub setLegendPosition(ByVal to_position As Integer)
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        ' An empty selection returns before any redraw or menu update happens.
        If tabs.Count = 0 Then Exit Sub

        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                If to_position = 0 Then
                    tab.xyGraph.EnableLegend = False
                Else
                    tab.xyGraph.LegendPosition = to_position
                    tab.xyGraph.EnableLegend = True
                End If
                ' Without synchronized windows each tab is redrawn on its own; with them the
                ' redraw is deferred to the single RedrawSynchActiveXY call after the loop instead
                ' of one redraw per tab.
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        ' Called after drawing so the legend menu state reflects the positions just set.
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Legend buttons map to codes: 0 is off, 1 to 9 are the corners, edge midpoints and centre,
    ''' and 10 to 13 are above, beyond, below and before.
    ''' </summary>
    Private Sub butLegendOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendOff.Click
        setLegendPosition(0)
    End Sub

    Private Sub butLegendLeftTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendLeftTop.Click
        setLegendPosition(1)
    End Sub

    Private Sub butLegendMiddleTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendMiddleTop.Click
        setLegendPosition(2)
    End Sub

    Private Sub butLegendRightTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendRightTop.Click
        setLegendPosition(3)
    End Sub

    Private Sub butLegendRightCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendRightCenter.Click
        setLegendPosition(4)
    End Sub

    Private Sub butLegendRightBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendRightBottom.Click
        setLegendPosition(5)
    End Sub

    Private Sub butLegendMiddleBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendMiddleBottom.Click
        setLegendPosition(6)
    End Sub

    Private Sub butLegendLeftBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendLeftBottom.Click
        setLegendPosition(7)
    End Sub

    Private Sub butLegendLeftCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendLeftCenter.Click
        setLegendPosition(8)
    End Sub

    Private Sub butLegendMiddleCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendMiddleCenter.Click
        setLegendPosition(9)
    End Sub

    Private Sub butLegendAbove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendAbove.Click
        setLegendPosition(10)
    End Sub

    Private Sub butLegendBeyond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendBeyond.Click
        setLegendPosition(11)
    End Sub

    Private Sub butLegendBelow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendBelow.Click
        setLegendPosition(12)
    End Sub

    Private Sub butLegendBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendBefore.Click
        setLegendPosition(13)
    End Sub


    ''' <summary>
    ''' Sets major and minor grid visibility on every target tab. With toggle True the major and
    ''' minor arguments are ignored: if either grid is showing on a tab, both are turned off, and
    ''' only when both are off are both turned on; e.g. major on and minor off becomes both off.
    ''' Each tab is judged by its own flags, so tabs in mixed states can toggle in different
    ''' directions.
    ''' </summary>
    Private Sub setAxisGridFlags(ByVal major As Boolean, ByVal minor As Boolean, ByVal toggle As Boolean)
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                If toggle Then
                    If tab.xyGraph.ShowMajorGrid Or tab.xyGraph.ShowMinorGrid Then
                        tab.xyGraph.ShowMajorGrid = False
                        tab.xyGraph.ShowMinorGrid = False
                    Else
                        tab.xyGraph.ShowMajorGrid = True
                        tab.xyGraph.ShowMinorGrid = True
                    End If
                Else
                    tab.xyGraph.ShowMajorGrid = major
                    tab.xyGraph.ShowMinorGrid = minor
                End If
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
    End Sub

    ''' <summary>
    ''' Gives major and minor grids the same width and sets the dashed flag in one pass, redrawing
    ''' the same way setAxisGridFlags does; unlike the toggle handlers it does not call
    ''' UpdateActiveGraphMenus.
    ''' </summary>
    Private Sub setGridLineWidth(ByVal width As Integer, ByVal dashed As Boolean)
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.MajorGridLineWidth = width
                tab.xyGraph.MinorGridLineWidth = width
                tab.xyGraph.GridDashed = dashed
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
    End Sub


    ''' <summary>
    ''' The main part of the split button toggles both grids; the drop-down items below set explicit
    ''' major and minor combinations.
    ''' </summary>
    Private Sub butGraphAppearance_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGraphAppearance.ButtonClick
        setAxisGridFlags(False, False, True)
    End Sub

    Private Sub butGridNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridNone.Click
        setAxisGridFlags(False, False, False)
    End Sub

    Private Sub butGridMinor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridMinor.Click
        setAxisGridFlags(False, True, False)
    End Sub

    Private Sub butGridMajor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridMajor.Click
        setAxisGridFlags(True, False, False)
    End Sub

    Private Sub butGridAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridAll.Click
        setAxisGridFlags(True, True, False)
    End Sub

    ''' <summary>
    ''' Toggle pattern: the new value is the inverse of the active plot's flag, not of each tab's
    ''' own flag, so after the click all target tabs agree; e.g. active False and another tab True
    ''' leaves both True.
    ''' </summary>
    Private Sub butInvertBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInvertBackground.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        ' The result is computed once before the loop, so changing tabs inside the loop cannot
        ' change the value written to the later tabs.
        result = Not activeXYplot.InvertBackground
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.InvertBackground = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern as butInvertBackground_Click, applied to the vertical Y label flag.
    ''' </summary>
    Private Sub butVerticalYlabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVerticalYlabel.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.VerticalYLabel
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.VerticalYLabel = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to LabelsAtAxisEnds.
    ''' </summary>
    Private Sub butLabelsAtEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLabelsAtEnd.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.LabelsAtAxisEnds
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.LabelsAtAxisEnds = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to FrameGraph.
    ''' </summary>
    Private Sub butFrameGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFrameGraph.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.FrameGraph
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.FrameGraph = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to UnitsAtAxis.
    ''' </summary>
    Private Sub butUnitsAtAxis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUnitsAtAxis.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.UnitsAtAxis
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.UnitsAtAxis = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to EnablePrefix.
    ''' </summary>
    Private Sub butEngineeringFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEngineeringFormat.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.EnablePrefix
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.EnablePrefix = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Same toggle pattern for GridDashed; grid widths are left as they are, whereas
    ''' setGridLineWidth sets widths and dashing together.
    ''' </summary>
    Private Sub butDashedGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDashedGrid.Click
        Dim result As Boolean
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        result = Not activeXYplot.GridDashed
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.GridDashed = result
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Switches grid lines between thin and thick based on the active plot. If either its major or
    ''' minor width exceeds 1, all target tabs get width 1; otherwise they get width 3. For example,
    ''' major 2 and minor 1 gives 1, and the next click gives 3.
    ''' </summary>
    Private Sub butThickGridLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butThickGridLines.Click
        Dim w As Integer
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        If activeXYplot.MajorGridLineWidth > 1 Or activeXYplot.MinorGridLineWidth > 1 Then
            w = 1
        Else
            w = 3
        End If
        For Each tab As xyPlotTab In tabs
            With tab.xyGraph
                tab.xyGraph.MajorGridLineWidth = w
                tab.xyGraph.MinorGridLineWidth = w
                If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
            End With
        Next
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
        UpdateActiveGraphMenus()
    End Sub

    ''' <summary>
    ''' Both the size label and the position label open the same window size and position dialog.
    ''' </summary>
    Private Sub lblWindowSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWindowSize.Click
        menuWindowSizePos.PerformClick()
    End Sub

    Private Sub lblWindowPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWindowPos.Click
        menuWindowSizePos.PerformClick()
    End Sub

    ''' <summary>
    ''' The file buttons forward to their menu items, so the same dialog handling runs from toolbar
    ''' and menu.
    ''' </summary>
    Private Sub butOpenSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenSession.Click
        menuFileOpen.PerformClick()
    End Sub

    Private Sub butExportGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuFileExportGraph.PerformClick()
    End Sub

    Private Sub butExportWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuFileExportWindow.PerformClick()
    End Sub

    Private Sub butSaveSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuFileSaveSessionAs.PerformClick()
    End Sub

    Private Sub butLoadCurve_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLoadCurve.ButtonClick
        menuGraphLoadCurve.PerformClick()
    End Sub

    ''' <summary>
    ''' Advanced column selection goes through its menu item, while the all-columns button below
    ''' calls LoadAllColumns directly.
    ''' </summary>
    Private Sub butSelectColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectColumns.Click
        menuGraphLoadAdvanced.PerformClick()
    End Sub

    Private Sub butAllColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAllColumns.Click
        LoadAllColumns()
    End Sub


    ''' <summary>
    ''' Rebuilds the curve visibility drop-down from scratch each time it opens, so it follows the
    ''' active plot's current curves; with no active plot or no curves it stays empty after the
    ''' Clear. For n + 1 curves, items 0 to n are curves and n + 1 is a separator, followed by None
    ''' at n + 2, All at n + 3 and Invert Visibility at n + 4. For example, three curves give n = 2
    ''' and commands at 4, 5 and 6. Tags 0 and up name a curve, and -1, -2 and -3 name the commands,
    ''' all handled by ctmShowCurvesClick.
    ''' </summary>
    Private Sub butShowCurves_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShowCurves.DropDownOpening
        Dim i, n As Integer
        Dim name As String
        Dim visible As Boolean
        Dim g As Graphics
        Dim b As SolidBrush

        butShowCurves.DropDownItems.Clear()

        If activeXYplot() Is Nothing Then Exit Sub

        n = activeXYplot.CurveList.Count - 1
        If n < 0 Then Exit Sub
        ' One white brush is shared by all swatches and disposed after the loop, while each
        ' curve's colour brush and Graphics are disposed inside the loop.
        Dim wBrush As SolidBrush = New SolidBrush(Color.White)
        ' Item i stands for curve i, and Tag holds that index for ctmShowCurvesClick.
        For i = 0 To n
            name = activeXYplot.CurveList(i).title
            visible = activeXYplot.CurveList(i).visible
            butShowCurves.DropDownItems.Add(name)
            ' Items added by text become ToolStripMenuItem entries, and index i is the item just
            ' added because i items came before it.
            With CType(butShowCurves.DropDownItems(i), ToolStripMenuItem)
                .Tag = i
                Dim colorImage As Bitmap
                ' The swatch is a 16 by 16 bitmap with a 12 by 12 square in the curve colour,
                ' inset by 2 pixels; a hidden curve gets a 6 by 6 white centre, leaving a coloured
                ' ring instead of a check mark.
                colorImage = New Bitmap(16, 16)
                g = Graphics.FromImage(colorImage)
                b = New SolidBrush(ColorFromNo(activeXYplot.CurveList(i).linecolorno).color)
                g.FillRectangle(b, 2, 2, 12, 12)
                If Not visible Then g.FillRectangle(wBrush, 5, 5, 6, 6)
                b.Dispose()
                g.Dispose()
                .Image = colorImage
                AddHandler .Click, AddressOf ctmShowCurvesClick
            End With
        Next i
        wBrush.Dispose()
        Dim ts As New ToolStripSeparator
        butShowCurves.DropDownItems.Add(ts)
        butShowCurves.DropDownItems.Add("None")
        ' Index n + 2 skips the n + 1 curve items at 0 to n and the separator at n + 1.
        With CType(butShowCurves.DropDownItems(n + 2), ToolStripMenuItem)
            .Tag = -1
            AddHandler .Click, AddressOf ctmShowCurvesClick
        End With
        butShowCurves.DropDownItems.Add("All")
        With CType(butShowCurves.DropDownItems(n + 3), ToolStripMenuItem)
            .Tag = -2
            AddHandler .Click, AddressOf ctmShowCurvesClick
        End With
        butShowCurves.DropDownItems.Add("Invert Visibility")
        With CType(butShowCurves.DropDownItems(n + 4), ToolStripMenuItem)
            .Tag = -3
            AddHandler .Click, AddressOf ctmShowCurvesClick
        End With
    End Sub


    ''' <summary>
    ''' Same rebuild-on-open scheme as the curve menu, but note visibility is shown with check marks
    ''' and there is no invert command: notes are at 0 to n and the separator at n + 1, followed by
    ''' None (Tag -1) at n + 2 and All (Tag -2) at n + 3, all routed to ctmShowNotesClick.
    ''' </summary>
    Private Sub butShowNotes_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShowNotes.DropDownOpening
        Dim i, n As Integer
        Dim name As String
        Dim visible As Boolean

        butShowNotes.DropDownItems.Clear()

        If activeXYplot() Is Nothing Then Exit Sub

        n = activeXYplot.NoteList.Count - 1
        If n < 0 Then Exit Sub
        For i = 0 To n
            name = activeXYplot.NoteList(i).title
            visible = activeXYplot.NoteList(i).visible
            butShowNotes.DropDownItems.Add(name)
            With CType(butShowNotes.DropDownItems(i), ToolStripMenuItem)
                .Checked = visible
                .Tag = i
                AddHandler .Click, AddressOf ctmShowNotesClick
            End With
        Next i
        Dim ts As New ToolStripSeparator
        butShowNotes.DropDownItems.Add(ts)
        butShowNotes.DropDownItems.Add("None")
        With CType(butShowNotes.DropDownItems(n + 2), ToolStripMenuItem)
            .Tag = -1
            AddHandler .Click, AddressOf ctmShowNotesClick
        End With
        butShowNotes.DropDownItems.Add("All")
        With CType(butShowNotes.DropDownItems(n + 3), ToolStripMenuItem)
            .Tag = -2
            AddHandler .Click, AddressOf ctmShowNotesClick
        End With
    End Sub


    Private Sub butToggleCursors_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butToggleCursors.ButtonClick
        toggleCursors()
    End Sub

    ''' <summary>
    ''' Cycles cursor visibility on the active tab and needs a tab, a plot and at least one curve,
    ''' because the reset branch reads CurveList(0). When any cursor is visible, both visible hides
    ''' both and exactly one visible shows both. When none is visible, the cursors are pulled back
    ''' into range and only Cursor1 is shown.
    ''' </summary>
    Private Sub toggleCursors()
        ' Or does not short-circuit in VB, so both ActiveTab() and activeXYplot() are called even
        ' when the first is Nothing.
        If ActiveTab() Is Nothing Or activeXYplot() Is Nothing Then Exit Sub

        If activeXYplot.CurveList.Count < 1 Then Exit Sub

        With ActiveTab()
            If (.Cursor1.visible Or .Cursor2.visible) Then
                If Not .Cursor1.visible And Not .Cursor2.visible Then
                    .Cursor1.visible = True
                    .Cursor2.visible = False
                ElseIf .Cursor1.visible And .Cursor2.visible Then
                    .Cursor1.visible = False
                    .Cursor2.visible = False
                Else
                    .Cursor1.visible = True
                    .Cursor2.visible = True
                End If
            Else
                ' Cursors were both not visible: Activate cursors
                .Cursor1.curveIDX = Min(.Cursor1.curveIDX, activeXYplot.CurveList.Count - 1)
                ' Both curve indexes are clamped to the last curve, so a cursor keeps a valid
                ' index after curves were removed; e.g. index 4 with three curves becomes 2.
                .Cursor2.curveIDX = Min(.Cursor2.curveIDX, activeXYplot.CurveList.Count - 1)
                ' Keep cursor within graph
                .Cursor1.x = Max(.Cursor1.x, activeXYplot.CurveList(0).xrange.min)
                ' Keeps x inside both curve 0's x range and the plot's Xrange; e.g. x = -5 with
                ' curve range 0 to 10 and plot range 2 to 8 goes to 0, then 2, and the Min steps
                ' leave 2. Because the Min steps run last, ranges that do not overlap leave x at
                ' the smaller of the two maxima.
                .Cursor1.x = Max(.Cursor1.x, activeXYplot.Xrange.min)
                .Cursor1.x = Min(.Cursor1.x, activeXYplot.CurveList(0).xrange.max)
                .Cursor1.x = Min(.Cursor1.x, activeXYplot.Xrange.max)
                ' The cursor is moved with the clamped x rather than the value it held before this
                ' branch.
                .Cursor1.MoveToXvalueInSweep(.Cursor1.x)
                ' Keep cursor within graph
                .Cursor2.x = Max(.Cursor2.x, activeXYplot.CurveList(0).xrange.min)
                .Cursor2.x = Max(.Cursor2.x, activeXYplot.Xrange.min)
                .Cursor2.x = Min(.Cursor2.x, activeXYplot.CurveList(0).xrange.max)
                .Cursor2.x = Min(.Cursor2.x, activeXYplot.Xrange.max)
                .Cursor2.MoveToXvalueInSweep(.Cursor2.x)
                ' Activate cursors
                .Cursor1.visible = True
                .Cursor2.visible = False
                ' Only Cursor1's status bar mode is reset here; Cursor2 keeps whatever
                ' relativeStatusBar setting it had.
                .Cursor1.relativeStatusBar = False
            End If
        End With

        ' Runs after every branch, so menus, drawn cursors and the property window match the new
        ' visibility.
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Frequency preset: Cursor1 shows absolute X and Y, and Cursor2 shows DX, DY and frequency
    ''' with a relative status bar; both are shown. Label flags are set before setCursorColor on
    ''' each cursor. Each tab is refreshed with UpdateCursors inside the loop, and the property
    ''' window once at the end.
    ''' </summary>
    Private Sub butCursorsFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsFrequency.Click
        Dim t As xyPlotTab
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each t In tabs
            With t
                .Cursor1.relativeStatusBar = False
                .Cursor2.relativeStatusBar = True

                .Cursor1.showlabel = True
                .Cursor1.showXinLabel = True
                .Cursor1.showYinLabel = True
                .Cursor1.showDXinLabel = False
                .Cursor1.showDYinLabel = False
                .Cursor1.showDYDXinLabel = False
                .Cursor1.showSlopeInLabel = False
                .Cursor1.showFrequencyInLabel = False
                .Cursor1.setCursorColor()

                .Cursor2.showlabel = True
                .Cursor2.showXinLabel = False
                .Cursor2.showYinLabel = False
                .Cursor2.showDXinLabel = True
                .Cursor2.showDYinLabel = True
                .Cursor2.showDYDXinLabel = False
                .Cursor2.showSlopeInLabel = False
                .Cursor2.showFrequencyInLabel = True
                .Cursor2.setCursorColor()

                .ActiveCursorIndex = 1
                .Cursor1.visible = True
                .Cursor2.visible = True
            End With

            UpdateCursors(t)
        Next t

        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Slope preset: both cursors are configured to show X, Y and slope, but only Cursor1 is made
    ''' visible, so Cursor2's label settings apply when it is shown later, e.g. through
    ''' toggleCursors.
    ''' </summary>
    Private Sub butCursorsSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsSlope.Click
        Dim t As xyPlotTab
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each t In tabs
            With t
                .Cursor1.relativeStatusBar = False
                .Cursor1.showlabel = True
                .Cursor1.showXinLabel = True
                .Cursor1.showYinLabel = True
                .Cursor1.showDXinLabel = False
                .Cursor1.showDYinLabel = False
                .Cursor1.showDYDXinLabel = False
                .Cursor1.showSlopeInLabel = True
                .Cursor1.showFrequencyInLabel = False
                .Cursor1.setCursorColor()

                .Cursor2.relativeStatusBar = False
                .Cursor2.showlabel = True
                .Cursor2.showXinLabel = True
                .Cursor2.showYinLabel = True
                .Cursor2.showDXinLabel = False
                .Cursor2.showDYinLabel = False
                .Cursor2.showDYDXinLabel = False
                .Cursor2.showSlopeInLabel = True
                .Cursor2.showFrequencyInLabel = False
                .Cursor2.setCursorColor()

                .Cursor1.visible = True
                .Cursor2.visible = False
                .Cursor2.setCursorColor()

                .ActiveCursorIndex = 1
            End With

            UpdateCursors(t)
        Next t

        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Hides both cursors on every target tab without touching their label flags, so showing them
    ''' again later reuses the earlier label settings.
    ''' </summary>
    Private Sub butCursorsOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsOff.Click
        Dim t As xyPlotTab
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each t In tabs
            With t
                .Cursor1.visible = False
                .Cursor2.visible = False
            End With

            UpdateCursors(t)
        Next t

        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Absolute preset: only Cursor1 gets label flags and is shown; Cursor2 is hidden and keeps its
    ''' old label flags, though setCursorColor is run on it too.
    ''' </summary>
    Private Sub butCursorsAbsolute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsAbsolute.Click
        Dim t As xyPlotTab
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each t In tabs
            With t
                .Cursor1.relativeStatusBar = False
                .Cursor1.showlabel = True
                .Cursor1.showXinLabel = True
                .Cursor1.showYinLabel = True
                .Cursor1.showDXinLabel = False
                .Cursor1.showDYinLabel = False
                .Cursor1.showDYDXinLabel = False
                .Cursor1.showSlopeInLabel = False
                .Cursor1.showFrequencyInLabel = False
                .Cursor1.setCursorColor()

                .Cursor1.visible = True
                .Cursor2.visible = False
                .Cursor2.setCursorColor()

                .ActiveCursorIndex = 1

            End With

            UpdateCursors(t)
        Next t

        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Dual preset: both cursors get identical absolute X and Y labels with no deltas, slope or
    ''' frequency, both are shown, and ActiveCursorIndex is set to 1 as in the other presets.
    ''' </summary>
    Private Sub butCursorsDual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsDual.Click
        Dim t As xyPlotTab
        Dim tabs As List(Of xyPlotTab) = New List(Of xyPlotTab)

        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Exit Sub

        For Each t In tabs
            With t
                .Cursor1.relativeStatusBar = False
                .Cursor2.relativeStatusBar = False

                .Cursor1.showlabel = True
                .Cursor1.showXinLabel = True
                .Cursor1.showYinLabel = True
                .Cursor1.showDXinLabel = False
                .Cursor1.showDYinLabel = False
                .Cursor1.showDYDXinLabel = False
                .Cursor1.showSlopeInLabel = False
                .Cursor1.showFrequencyInLabel = False
                .Cursor1.setCursorColor()


                .Cursor2.showlabel = True
                .Cursor2.showXinLabel = True
                .Cursor2.showYinLabel = True
                .Cursor2.showDXinLabel = False
                .Cursor2.showDYinLabel = False
                .Cursor2.showDYDXinLabel = False
                .Cursor2.showSlopeInLabel = False
                .Cursor2.showFrequencyInLabel = False
                .Cursor2.setCursorColor()

                .ActiveCursorIndex = 1
                .Cursor1.visible = True
                .Cursor2.visible = True
            End With

            UpdateCursors(t)
        Next t

        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
    End Sub


End Class
