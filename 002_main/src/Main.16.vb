' Handles the XY graph's context menu and the graph-appearance dropdown of the main form. Many
' fixed items simply call PerformClick on the matching main-menu item, so that logic is kept in
' one place. The per-curve and per-note submenus are cleared and rebuilt from the active plot each
' time they open. Each generated item stores either a list index or a negative action code in its
' Tag. The click handlers read the Tag back, change activeXYplot, and redraw through
' RedrawSynchActiveXY. CopyCurves is the state shared between the copy and cut handlers and the
' paste handler.
Imports System.Drawing.Printing
Imports ExtendedContainers.ControlExtenders
Imports System.Security.Permissions
Imports System.Windows.forms
Imports System.Collections.Generic
Imports ExtendedContainers
Imports RepeatButtonLib

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ' Mono raises DropDownOpening only for items that already have sub-items, so the curve and
    ' note lists are also built when the context menu opens.
    Private Sub ctmXYgraph_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctmXYgraph.Opening
        ' The CancelEventArgs is passed on as the plain EventArgs these handlers expect; they only
        ' read the active plot, never e, so the cancel flag is unaffected.
        ctmShowCurves_DropDownOpening(ctmShowCurves, e)
        ctmHighlightCurve_DropDownOpening(ctmHighlightCurve, e)
        ctmShowNotes_DropDownOpening(ctmShowNotes, e)
        ctmStatisticsCurve_DropDownOpening(ctmStatisticsCurve, e)
        ctmCopyCurve_DropDownOpening(ctmCopyCurve, e)
        ctmCutCurve_DropDownOpening(ctmCutCurve, e)
        ctmYscaleToCurve_DropDownOpening(ctmYscaleToCurve, e)
        ctmXscaleToCurve_DropDownOpening(ctmXscaleToCurve, e)
    End Sub

    ''' <summary>
    ''' Clears every check mark, then checks each item whose setting matches the active plot, so
    ''' several items can end up checked at the same time.
    ''' </summary>
    Private Sub butGraphAppearance_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGraphAppearance.DropDownOpening
        Dim iic As Integer, ddi As ToolStripMenuItem
        'reset all to unchecked
        For iic = 0 To butGraphAppearance.DropDownItems.Count - 1
            ' The cast to ToolStripMenuItem fails for separators or other item types; the empty
            ' Catch just skips those entries.
            Try
                ddi = butGraphAppearance.DropDownItems(iic)
                ddi.Checked = False
            Catch ex As Exception
            End Try
        Next
        ' With no active plot every item stays unchecked.
        If Me.activeXYplot Is Nothing Then Exit Sub
        With Me.activeXYplot
            'reflect state of items (lazy approach)
            If (.ShowMajorHGrid And .ShowMajorVGrid And _
                .ShowMinorHGrid And .ShowMinorVGrid) Then butGridAll.Checked = True
            ' The four grid presets match only exact patterns; a mixed state such as major
            ' horizontal grid alone leaves all four unchecked.
            If Not (.ShowMajorHGrid Or .ShowMajorVGrid Or .ShowMinorHGrid Or .ShowMinorVGrid) Then butGridNone.Checked = True
            If .ShowMajorHGrid And .ShowMajorVGrid And (Not .ShowMinorHGrid) And (Not .ShowMinorVGrid) Then butGridMajor.Checked = True
            If (Not .ShowMajorHGrid) And (Not .ShowMajorVGrid) And .ShowMinorHGrid And .ShowMinorVGrid Then butGridMinor.Checked = True

            ' Width presets need the major and minor widths to be equal; major 3 with minor 1
            ' matches none of these six, but butThickGridLines below is still checked because one
            ' width exceeds 1.
            If (Not .GridDashed) And .MajorGridLineWidth = 1 And .MinorGridLineWidth = 1 Then butGridLineWidth1solid.Checked = True
            If .GridDashed And .MajorGridLineWidth = 1 And .MinorGridLineWidth = 1 Then butGridLineWidth1dashed.Checked = True
            If (Not .GridDashed) And .MajorGridLineWidth = 3 And .MinorGridLineWidth = 3 Then butGridLineWidth3solid.Checked = True
            If .GridDashed And .MajorGridLineWidth = 3 And .MinorGridLineWidth = 3 Then butGridLineWidth3dashed.Checked = True
            If (Not .GridDashed) And .MajorGridLineWidth = 5 And .MinorGridLineWidth = 5 Then butGridLineWidth5solid.Checked = True
            If .GridDashed And .MajorGridLineWidth = 5 And .MinorGridLineWidth = 5 Then butGridLineWidth5dashed.Checked = True
            If .InvertBackground Then butInvertBackground.Checked = True
            If .VerticalYLabel Then butVerticalYlabel.Checked = True
            If .LabelsAtAxisEnds Then butLabelsAtEnd.Checked = True
            If .FrameGraph Then butFrameGraph.Checked = True
            If .UnitsAtAxis Then butUnitsAtAxis.Checked = True
            If .EnablePrefix Then butEngineeringFormat.Checked = True
            If .GridDashed Then butDashedGrid.Checked = True
            If .MajorGridLineWidth > 1 Or .MinorGridLineWidth > 1 Then butThickGridLines.Checked = True
        End With
    End Sub

    ''' <summary>
    ''' The context-menu entries from here to the cursor handlers reuse the main-menu actions, so
    ''' the two menus cannot drift apart.
    ''' </summary>
    Private Sub ctmPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmPrevious.Click
        Me.menuViewPrevious.PerformClick()
    End Sub

    Private Sub ctmNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmNext.Click
        Me.menuViewNext.PerformClick()
    End Sub

    Private Sub ctmRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmRedraw.Click
        Me.menuViewRedrawGraph.PerformClick()
    End Sub

    Private Sub AutoscaleXYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoscaleXYToolStripMenuItem.Click
        Me.menuViewAutoscale.PerformClick()
    End Sub

    Private Sub AutoscaleXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoscaleXToolStripMenuItem.Click
        Me.menuViewAutoscaleX.PerformClick()
    End Sub

    Private Sub AutoscaleYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoscaleYToolStripMenuItem.Click
        Me.menuViewAutoscaleY.PerformClick()
    End Sub

    Private Sub ctmCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCopyToClipboard.Click
        Me.menuEditCopyBMPToClipboard.PerformClick()
    End Sub

    Private Sub ctmSaveBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmSaveBitmap.Click
        ' Plain save is used while that menu item is enabled; otherwise the Save As path runs, so
        ' the context item always leads to a save.
        If Me.menuFileSaveGraphBitmap.Enabled Then
            Me.menuFileSaveGraphBitmap.PerformClick()
        Else
            Me.menuFileSaveGraphBitmapAs.PerformClick()
        End If
    End Sub

    Private Sub ctmCenterCursorX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCenterCursorX.Click
        CursorProp.CenterActiveCursorX()
    End Sub

    Private Sub ctmCenterCursorY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCenterCursorY.Click
        CursorProp.CenterActiveCursorY()
    End Sub

    Private Sub ctmZoomBothCursors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmZoomBothCursors.Click
        CursorProp.ZoomCursors()
    End Sub

    ''' <summary>
    ''' Rebuilds the visibility list. Each curve gets a 16x16 icon with a 12x12 square in its line
    ''' colour, and Tag holds its index. After a separator come None (Tag -1), All (-2) and Invert
    ''' Visibility (-3). With 3 curves, last is 2: the curves sit at 0 to 2, the separator at 3,
    ''' None at 4, All at 5 and Invert at 6.
    ''' </summary>
    Private Sub ctmShowCurves_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowCurves.DropDownOpening
        Me.ctmShowCurves.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim gfx As Drawing.Graphics, last As Integer, newM As ToolStripMenuItem, brObsc As New Drawing.SolidBrush(Me.activeXYplot.BackColor)
        last = Me.activeXYplot.CurveList.Count - 1
        ' An empty curve list leaves the submenu with no items at all, not even None or All.
        If last < 0 Then Exit Sub

        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            ' The item just added is read back by position; this works only because the list was
            ' cleared above and items are appended in curve order.
            Me.ctmShowCurves.DropDownItems.Add(nc)
            newM = Me.ctmShowCurves.DropDownItems(ic)
            newM.Tag = ic
            Dim bm As New Bitmap(16, 16)
            gfx = Drawing.Graphics.FromImage(bm)
            Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
            gfx.FillRectangle(br, 2, 2, 12, 12)
            ' A hidden curve gets a 6x6 centre in the plot background colour, so its icon looks
            ' hollow.
            If Not vis Then gfx.FillRectangle(brObsc, 5, 5, 6, 6)
            gfx.Dispose()
            br.Dispose()
            newM.Image = bm
            AddHandler newM.Click, AddressOf Me.ctmShowCurvesClick
        Next
        brObsc.Dispose()
        Dim ctiSep As New ToolStripSeparator
        Me.ctmShowCurves.DropDownItems.Add(ctiSep)
        Me.ctmShowCurves.DropDownItems.Add("None")
        newM = Me.ctmShowCurves.DropDownItems(last + 2)
        newM.Tag = -1
        AddHandler newM.Click, AddressOf Me.ctmShowCurvesClick
        Me.ctmShowCurves.DropDownItems.Add("All")
        newM = Me.ctmShowCurves.DropDownItems(last + 3)
        newM.Tag = -2
        AddHandler newM.Click, AddressOf Me.ctmShowCurvesClick
        Me.ctmShowCurves.DropDownItems.Add("Invert Visibility")
        newM = Me.ctmShowCurves.DropDownItems(last + 4)
        newM.Tag = -3
        AddHandler newM.Click, AddressOf Me.ctmShowCurvesClick
    End Sub

    ''' <summary>
    ''' Dispatches on the Tag set when the menu was built: zero or more is a curve index, -1 and -2
    ''' set all curves, and any other negative value inverts each curve.
    ''' </summary>
    Private Sub ctmShowCurvesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ActiveTab() Is Nothing Then Exit Sub
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, ic As Integer, noc As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        If noc >= 0 Then
            'make visible this single curve
            Try
                ' Ctrl-click shows only the clicked curve and hides every other one; Exit Try then
                ' skips the single toggle below.
                If My.Computer.Keyboard.CtrlKeyDown Then
                    With Me.activeXYplot
                        Dim last As Integer = .CurveList.Count - 1
                        For ic = 0 To last
                            If ic = noc Then
                                .CurveList(ic).visible = True
                            Else
                                .CurveList(ic).visible = False
                            End If
                        Next
                    End With
fastfinished:       Exit Try
                End If
                'normal (single click)
                With Me.activeXYplot
                    ' A plain click flips only this curve. A failure on this index is swallowed by
                    ' the Catch, and the redraw below still runs.
                    .CurveList(noc).visible = Not .CurveList(noc).visible
                End With
            Catch ex As Exception
            End Try
            Me.RedrawSynchActiveXY(False, False, False, False)
        ElseIf noc = -1 Or noc = -2 Then
            ' Tag -1 (None) hides every curve and -2 (All) shows every curve.
            Dim m_vis As Boolean
            If noc = -1 Then
                m_vis = False
            Else
                m_vis = True
            End If
            With Me.activeXYplot
                Dim last As Integer = .CurveList.Count - 1
                For ic = 0 To last
                    .CurveList(ic).visible = m_vis
                Next
            End With
            Me.RedrawSynchActiveXY(False, False, False, False)
        Else
            ' Only Tag -3 (Invert Visibility) reaches here, and it flips each curve's visibility.
            With Me.activeXYplot
                Dim last As Integer = .CurveList.Count - 1
                For ic = 0 To last
                    .CurveList(ic).visible = Not .CurveList(ic).visible
                Next
            End With
            Me.RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub

    Private Sub ctmShowNoCursor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowNoCursor.Click
        If ActiveTab() Is Nothing Then Exit Sub
        Me.ActiveTab.Cursor1.visible = False
        Me.ActiveTab.Cursor2.visible = False
        ' The cursor display is refreshed first. The cursor property window then re-reads its
        ' values, but only while it is shown.
        Me.UpdateCursors()
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
    End Sub

    Private Sub ctmShowOneCursor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowOneCursor.Click
        If ActiveTab() Is Nothing Then Exit Sub
        Me.ActiveTab.Cursor1.visible = True
        Me.ActiveTab.Cursor2.visible = False
        Me.UpdateCursors()
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
    End Sub

    Private Sub ctmShowBothCursors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowBothCursors.Click
        If ActiveTab() Is Nothing Then Exit Sub
        Me.ActiveTab.Cursor1.visible = True
        Me.ActiveTab.Cursor2.visible = True
        Me.UpdateCursors()
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
    End Sub

    Private Sub ctmShowCursors_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowCursors.DropDownOpening
        If ActiveTab() Is Nothing Then Exit Sub
        Dim vis(1) As Boolean
        vis(0) = Me.ActiveTab.Cursor1.visible
        vis(1) = Me.ActiveTab.Cursor2.visible

        ' The check marks mirror the two cursor flags. Cursor2 visible with Cursor1 hidden has no
        ' matching item, so that case falls to the Else branch and leaves all three unchecked.
        If Not vis(0) And Not vis(1) Then
            Me.ctmShowNoCursor.Checked = True
            Me.ctmShowOneCursor.Checked = False
            Me.ctmShowBothCursors.Checked = False
        ElseIf Not vis(1) Then
            Me.ctmShowNoCursor.Checked = False
            Me.ctmShowOneCursor.Checked = True
            Me.ctmShowBothCursors.Checked = False
        ElseIf vis(0) Then
            Me.ctmShowNoCursor.Checked = False
            Me.ctmShowOneCursor.Checked = False
            Me.ctmShowBothCursors.Checked = True
        Else
            Me.ctmShowNoCursor.Checked = False
            Me.ctmShowOneCursor.Checked = False
            Me.ctmShowBothCursors.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Only visible curves are listed, so menu position (icms) and curve index (ic) can differ.
    ''' With curve 0 visible, 1 hidden and 2 visible: item 0 has Tag 0, item 1 has Tag 2, the
    ''' separator is at 2 and None at 3.
    ''' </summary>
    Private Sub ctmHighlightCurve_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmHighlightCurve.DropDownOpening
        Me.ctmHighlightCurve.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim gfx As Drawing.Graphics, last As Integer, icms As Integer, newM As ToolStripMenuItem, brObsc As New Drawing.SolidBrush(Me.activeXYplot.BackColor)
        last = Me.activeXYplot.CurveList.Count - 1
        If last < 0 Then Exit Sub
        icms = 0
        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            If vis Then
                Me.ctmHighlightCurve.DropDownItems.Add(nc)
                newM = Me.ctmHighlightCurve.DropDownItems(icms)
                newM.Tag = ic
                Dim bm As New Bitmap(16, 16)
                gfx = Drawing.Graphics.FromImage(bm)
                Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
                gfx.FillRectangle(br, 2, 2, 12, 12)
                gfx.Dispose()
                br.Dispose()
                newM.Image = bm
                AddHandler newM.Click, AddressOf Me.ctmHighlightCurveClick
                icms += 1
            End If
        Next
        Dim ctiSep As New ToolStripSeparator
        Me.ctmHighlightCurve.DropDownItems.Add(ctiSep)
        Me.ctmHighlightCurve.DropDownItems.Add("None")
        ' The None item follows the separator at position icms + 1. It is added even when no curve
        ' is visible, and it then sits at position 1.
        newM = Me.ctmHighlightCurve.DropDownItems(icms + 1)
        newM.Tag = -1
        AddHandler newM.Click, AddressOf Me.ctmHighlightCurveClick
    End Sub

    Private Sub ctmHighlightCurveClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, ic As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        ' Tag is an Object and is converted implicitly to Integer here; -1 means None.
        ic = clickitem.Tag
        If ic >= 0 Then
            'make highlight this single curve
            Try
                Me.activeXYplot.HighlightCurveIdx = ic
                ' Highlight mode 1 is set only for this one redraw and reset to 0 afterwards, so
                ' later redraws started elsewhere draw all curves normally.
                Me.activeXYplot.HighlightMode = 1
                Me.RedrawSynchActiveXY(False, False, False, False)
                Me.activeXYplot.HighlightMode = 0
            Catch ex As Exception
            End Try
        Else
            ' None clears the highlight by running the ordinary redraw from the main menu.
            Me.menuViewRedrawGraph.PerformClick()
        End If
    End Sub

    Private Sub ctmLoadCuveCol12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmLoadCuveCol12.Click
        LoadCurve2FirstCol()
    End Sub

    Private Sub ctmLoadCurveSelectCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmLoadCurveSelectCol.Click
        ' The loading dialogs are shown modally and do their own loading.
        AdvancedLoadCurve.ShowDialog()
    End Sub

    Private Sub ctmLoadCurveMultiCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmLoadCurveMultiCol.Click
        LoadMultiple.ShowDialog()
    End Sub

    Private Sub ctmReloadAllCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmReloadAllCurves.Click
        ReloadAllCurves()
    End Sub

    Private Sub ctmLoadCurveAllCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmLoadCurveAllCol.Click
        LoadAllColumns()
    End Sub

    ''' <summary>
    ''' Notes show their visibility with a check mark instead of a coloured icon. After the
    ''' separator come None (Tag -1, at last + 2) and All (Tag -2, at last + 3); there is no invert
    ''' entry.
    ''' </summary>
    Private Sub ctmShowNotes_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmShowNotes.DropDownOpening
        Me.ctmShowNotes.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim last As Integer, newM As ToolStripMenuItem
        last = Me.activeXYplot.NoteList.Count - 1
        If last < 0 Then Exit Sub

        For ic = 0 To last
            nc = Me.activeXYplot.NoteList(ic).title
            vis = Me.activeXYplot.NoteList(ic).visible
            Me.ctmShowNotes.DropDownItems.Add(nc)
            newM = Me.ctmShowNotes.DropDownItems(ic)
            newM.Checked = vis
            newM.Tag = ic
            AddHandler newM.Click, AddressOf Me.ctmShowNotesClick
        Next
        Dim ctiSep As New ToolStripSeparator
        Me.ctmShowNotes.DropDownItems.Add(ctiSep)
        Me.ctmShowNotes.DropDownItems.Add("None")
        newM = Me.ctmShowNotes.DropDownItems(last + 2)
        newM.Tag = -1
        AddHandler newM.Click, AddressOf Me.ctmShowNotesClick
        Me.ctmShowNotes.DropDownItems.Add("All")
        newM = Me.ctmShowNotes.DropDownItems(last + 3)
        newM.Tag = -2
        AddHandler newM.Click, AddressOf Me.ctmShowNotesClick
    End Sub

    Private Sub ctmShowNotesClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, noc As Integer, ic As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        ' A single note is toggled on the active plot only, but None and All below apply to every
        ' tab that GetAllTabsToChange returns.
        If noc >= 0 Then
            'toggle visibility of this single note
            Try
                With Me.activeXYplot
                    .NoteList(noc).visible = Not .NoteList(noc).visible
                End With
            Catch ex As Exception
            End Try
            Me.RedrawSynchActiveXY(False, False, False, False)
        Else
            Dim m_vis As Boolean
            If noc = -1 Then
                m_vis = False
            Else
                m_vis = True
            End If
            Dim tcxl As List(Of xyPlotTab)
            tcxl = New List(Of xyPlotTab)
            tcxl = Me.GetAllTabsToChange
            ' With no tabs to change, nothing is altered or redrawn.
            If tcxl.Count = 0 Then Exit Sub
            For Each xyt As xyPlotTab In tcxl
                With xyt.xyGraph
                    Dim last As Integer = .NoteList.Count - 1
                    For ic = 0 To last
                        .NoteList(ic).visible = m_vis
                    Next
                    ' When windows are not synchronised, each changed tab is redrawn on its own.
                    If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(xyt, False, False, False, False, False, True, True)
                End With
            Next
            ' When windows are synchronised, one redraw of the active plot after the loop covers
            ' all the changed tabs.
            If SynchWindowsEnabled Then Me.RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub


    ''' <summary>
    ''' The statistics list uses the same icon scheme as the visibility list, hollow for hidden
    ''' curves, but has no extra entries.
    ''' </summary>
    Private Sub ctmStatisticsCurve_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmStatisticsCurve.DropDownOpening
        Me.ctmStatisticsCurve.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim gfx As Drawing.Graphics, last As Integer, newM As ToolStripMenuItem, brObsc As New Drawing.SolidBrush(Me.activeXYplot.BackColor)
        last = Me.activeXYplot.CurveList.Count - 1
        If last < 0 Then Exit Sub
        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            Me.ctmStatisticsCurve.DropDownItems.Add(nc)
            newM = Me.ctmStatisticsCurve.DropDownItems(ic)
            newM.Tag = ic
            Dim bm As New Bitmap(16, 16)
            gfx = Drawing.Graphics.FromImage(bm)
            Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
            gfx.FillRectangle(br, 2, 2, 12, 12)
            If Not vis Then gfx.FillRectangle(brObsc, 5, 5, 6, 6)
            gfx.Dispose()
            br.Dispose()
            newM.Image = bm
            AddHandler newM.Click, AddressOf Me.ctmStatisticsCurveClick
        Next
        brObsc.Dispose()
    End Sub

    Private Sub ctmStatisticsCurveClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, noc As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        If noc >= 0 Then
            'show statistics dialog
            Try
                ' The chosen curve is handed to the dialog through GraphProp.StatCurve before the
                ' dialog is shown modally.
                GraphProp.StatCurve = Me.activeXYplot.CurveList(noc)
                CurveStatistics.ShowDialog()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every curve is listed here, so icms always equals ic. Hidden curves get no hollow marker in
    ''' this list.
    ''' </summary>
    Private Sub ctmCopyCurve_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCopyCurve.DropDownOpening
        Me.ctmCopyCurve.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim last As Integer = Me.activeXYplot.CurveList.Count - 1
        If last < 0 Then Exit Sub
        Dim icms As Integer = 0
        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            Me.ctmCopyCurve.DropDownItems.Add(nc)
            Dim newM As ToolStripMenuItem = Me.ctmCopyCurve.DropDownItems(icms)
            newM.Tag = ic
            Dim bm As New Bitmap(16, 16)
            Dim gfx As Drawing.Graphics = Drawing.Graphics.FromImage(bm)
            Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
            gfx.FillRectangle(br, 2, 2, 12, 12)
            gfx.Dispose()
            br.Dispose()
            newM.Image = bm
            AddHandler newM.Click, AddressOf Me.ctmCopyCurveClick
            icms += 1
        Next
    End Sub

    Private Sub ctmCopyCurveClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, noc As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        If noc >= 0 Then
            'copy this curve
            Try
                ' The store always holds exactly one curve after a copy: it is cleared, and a new
                ' curve is filled from the chosen one by copyMe.
                Me.CopyCurves.Clear()
                Dim c As New curve
                Me.CopyCurves.Add(c)
                With Me.activeXYplot.CurveList
                    .Item(noc).copyMe(Me.CopyCurves(0))
                End With
            Catch ex As Exception
            End Try
            ' Paste Curve is enabled from CopyCurves.
            UpdateActiveGraphMenus()
        End If
    End Sub

    Private Sub ctmPasteCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmPasteCurve.Click
        If Me.activeXYplot Is Nothing Then Exit Sub
        With Me.activeXYplot
            Dim ic, ic2, noc As Integer, newc As curve
            ' New curves are appended at the end. noc starts at the current count and grows by one
            ' for each pasted curve.
            noc = .CurveList.Count
            Dim justadded As Boolean
            'when noc=0 then flag has to be true and curves have to be added no matter what
            justadded = (noc = 0)
            ic2 = noc
            For Each c As curve In Me.CopyCurves
                newc = New curve
                ' Each stored curve is copied again into a new object, so the same CopyCurves can
                ' be pasted many times.
                c.copyMe(newc)
                .InsertCurve(newc, noc)
                ic = noc
                noc = noc + 1
            Next
            ' And binds tighter than Or, so the first redraw flag is True when the plot was empty
            ' and the auto-first option is on, or whenever the auto-subsequent option is on. For
            ' example, pasting into an empty plot with only auto-first checked takes the first
            ' branch.
            If justadded And Options.ckbAutoFirstCurve.Checked Or Options.ckbAutoSubsequentCurves.Checked Then
                Me.RedrawSynchActiveXY(True, True, True, False)
            Else
                Me.RedrawSynchActiveXY(False, True, True, False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Built the same way as the copy list; every curve appears and Tag is its index.
    ''' </summary>
    Private Sub ctmCutCurve_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCutCurve.DropDownOpening
        Me.ctmCutCurve.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim last As Integer = Me.activeXYplot.CurveList.Count - 1
        If last < 0 Then Exit Sub
        Dim icms As Integer = 0
        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            Me.ctmCutCurve.DropDownItems.Add(nc)
            Dim newM As ToolStripMenuItem = Me.ctmCutCurve.DropDownItems(icms)
            newM.Tag = ic
            Dim bm As New Bitmap(16, 16)
            Dim gfx As Drawing.Graphics = Drawing.Graphics.FromImage(bm)
            Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
            gfx.FillRectangle(br, 2, 2, 12, 12)
            gfx.Dispose()
            br.Dispose()
            newM.Image = bm
            AddHandler newM.Click, AddressOf Me.ctmCutCurveClick
            icms += 1
        Next
    End Sub

    Private Sub ctmCutCurveClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, noc As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        If noc >= 0 Then
            'cut this single curve
            Try
                Me.CopyCurves.Clear()
                Dim c As New curve
                Me.CopyCurves.Add(c)
                With Me.activeXYplot.CurveList
                    ' The curve is copied into CopyCurves before DelCurve removes it, so Paste
                    ' Curve can restore it.
                    .Item(noc).copyMe(Me.CopyCurves(0))
                End With
                Me.activeXYplot.DelCurve(noc)
                ' The redraw is inside the Try, so a failed copy or delete skips the redraw too.
                Me.RedrawSynchActiveXY(False, True, True, False)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hidden curves are skipped by Continue For, so menu positions count only visible curves,
    ''' while Tag keeps the real curve index.
    ''' </summary>
    Private Sub ctmYscaleToCurve_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmYscaleToCurve.DropDownOpening
        Me.ctmYscaleToCurve.DropDownItems.Clear()
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim ic As Integer, nc As String, vis As Boolean
        Dim gfx As Drawing.Graphics, last As Integer, icms As Integer, newM As ToolStripMenuItem, brObsc As New Drawing.SolidBrush(Color.White)
        last = Me.activeXYplot.CurveList.Count - 1
        If last < 0 Then Exit Sub
        icms = 0
        For ic = 0 To last
            nc = Me.activeXYplot.CurveList(ic).title
            vis = Me.activeXYplot.CurveList(ic).visible
            If Not vis Then Continue For
            Me.ctmYscaleToCurve.DropDownItems.Add(nc)
            newM = Me.ctmYscaleToCurve.DropDownItems(icms)
            newM.Tag = ic
            Dim bm As New Bitmap(16, 16)
            gfx = Drawing.Graphics.FromImage(bm)
            Dim br As New Drawing.SolidBrush(ColorFromNo(Me.activeXYplot.CurveList(ic).linecolorno).color)
            gfx.FillRectangle(br, 2, 2, 12, 12)
            If Not vis Then gfx.FillRectangle(brObsc, 5, 5, 6, 6)
            gfx.Dispose()
            br.Dispose()
            newM.Image = bm
            AddHandler newM.Click, AddressOf Me.ctmYscaleToCurveClick
            icms += 1
        Next
        brObsc.Dispose()
    End Sub

    Private Sub ctmYscaleToCurveClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.activeXYplot Is Nothing Then Exit Sub
        Dim clickitem As ToolStripMenuItem, noc As Integer
        clickitem = CType(sender, ToolStripMenuItem)
        noc = CType(clickitem.Tag, Integer)
        Try
            ' The curve's Y extent is computed in the plot's current log or linear mode.
            Dim ny As range = Me.activeXYplot.getcurveyrange(Me.activeXYplot.CurveList(noc), Me.activeXYplot.LogY)
            ' When checkRange rejects the range, it is rebuilt around ny.min with a half-width of
            ' 0.1% of |min|, but never below 1e-100. For a constant curve at 5 that gives 4.995 to
            ' 5.005; at 0 it gives ±1e-100.
            If Not Me.activeXYplot.checkRange(ny) Then
                Dim ny0 As Double = ny.min
                Dim dele As Double = Math.Max(Math.Abs(ny0) * 0.001, 1.0E-100)
                ny.min = ny0 - dele
                ny.max = ny0 + dele
            End If
            ' Only the Y range changes; the X range is left as it was. Any failure above is
            ' swallowed, and then no redraw happens.
            Me.activeXYplot.Yrange = ny
            Me.RedrawSynchActiveXY(False, True, False, False)
        Catch ex As Exception
        End Try
    End Sub

End Class
