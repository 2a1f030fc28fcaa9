' Handles the main window's toolbar, menu and keyboard events that restyle plots and drive the two
' graph cursors. Batch styling handlers get the affected plot tabs from GetAllTabsToChange. They
' then either pass a value to a shared setter (SetAllFonts, setAllMarkerSizes, setAllMarkerTypes,
' setAllConnectStyles, setGridLineWidth) or change each tab directly and redraw it. Clicking a
' cursor label makes that cursor active, reloads CursorProp from the graph before showing it, and
' can preselect a page of that dialog. Main_KeyDown maps single keys to menu PerformClick calls,
' moves the active cursor or pans the axis ranges, and switches between cursors, while drop-down
' handlers refresh menu check and enabled states just before the menus open.
Partial Public Class Main
  Inherits System.Windows.Forms.Form


  '-----------------------------------------------------------------------------
  Private Sub CursorsDeltaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCursorsDelta.Click
    ' Collects the plot tabs the change applies to; with none the handler returns before touching
    ' any cursor or the properties dialog.
    Dim atabsToChange As New List(Of xyPlotTab)
    atabsToChange = GetAllTabsToChange()
    If atabsToChange.Count = 0 Then Exit Sub

    Dim atc As xyPlotTab
    'set the two cursors to display a DY and DX label
    For Each atc In atabsToChange
      ' Sets up a delta measurement: cursor 1 labels its absolute X and Y, cursor 2 labels DX, DY
      ' and DY/DX, and only cursor 2 reports relative values in the status bar.
      With atc
        .Cursor1.relativeStatusBar = False
        .Cursor2.relativeStatusBar = True

        'cursor 1
        .Cursor1.showlabel = True
        .Cursor1.showXinLabel = True
        .Cursor1.showYinLabel = True
        .Cursor1.showDXinLabel = False
        .Cursor1.showDYinLabel = False
        .Cursor1.showDYDXinLabel = False
        .Cursor1.showSlopeInLabel = False
        .Cursor1.showFrequencyInLabel = False
        ' The cursor colour is applied after all label flags are set; cursor 2 below follows the
        ' same order.
        .Cursor1.setCursorColor()

        'cursor 2
        .Cursor2.showlabel = True
        .Cursor2.showXinLabel = False
        .Cursor2.showYinLabel = False
        .Cursor2.showDXinLabel = True
        .Cursor2.showDYinLabel = True
        .Cursor2.showDYDXinLabel = True
        .Cursor2.showSlopeInLabel = False
        .Cursor2.showFrequencyInLabel = False
        .Cursor2.setCursorColor()

        ' Cursor 1 becomes the active one, so the arrow keys move it first; both cursors are then
        ' made visible whatever their earlier state.
        .ActiveCursorIndex = 1

        .Cursor1.visible = True
        .Cursor2.visible = True
      End With
      ' Redraws the cursors of this tab inside the loop, so every selected tab is refreshed and
      ' not only the active one.
      UpdateCursors(atc)
    Next

    ' The properties dialog is reloaded only when it is already open; a hidden dialog is not
    ' refreshed here.
    If CursorProp.Visible Then
      CursorProp.getValuesFromGraph()
    End If
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorX1LabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor1x.Click
    ' Makes cursor 1 active and reloads the properties dialog from the graph before showing it, so
    ' the dialog displays that cursor; with no active tab nothing happens.
    If ActiveTab() Is Nothing Then Exit Sub

    ActiveTab().ActiveCursorIndex = 1
    CursorProp.getValuesFromGraph()
    'select the "x" tab
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 2
    CursorProp.Show()
    ' BringToFront after Show also raises a dialog that was already open behind other windows.
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorY1LabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor1y.Click
    ' Same sequence as the cursor 1 X label, but preselects page index 3.
    If ActiveTab() Is Nothing Then Exit Sub

    ActiveTab().ActiveCursorIndex = 1
    CursorProp.getValuesFromGraph()
    'select the "y" tab
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 3
    CursorProp.Show()
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorX2LabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor2x.Click
    If ActiveTab() Is Nothing Then Exit Sub

    ' Cursor 2 is made active before the reload, so the values the dialog shows belong to cursor
    ' 2.
    ActiveTab().ActiveCursorIndex = 2
    CursorProp.getValuesFromGraph()
    'select the "x" tab
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 2
    CursorProp.Show()
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorY2LabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor2y.Click
    If ActiveTab() Is Nothing Then Exit Sub

    ActiveTab().ActiveCursorIndex = 2
    CursorProp.getValuesFromGraph()
    'select the "y" tab
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 3
    CursorProp.Show()
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorCrosshairLabel1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor1Cross.Click
    If ActiveTab() Is Nothing Then Exit Sub

    ' The crosshair labels preselect page index 0 when smart selection is on.
    ActiveTab().ActiveCursorIndex = 1
    CursorProp.getValuesFromGraph()
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 0
    CursorProp.Show()
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorCrosshairLabel2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCursor2Cross.Click
    If ActiveTab() Is Nothing Then Exit Sub

    ActiveTab().ActiveCursorIndex = 2
    CursorProp.getValuesFromGraph()
    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then CursorProp.TabControlCursorAction.SelectedIndex = 0
    CursorProp.Show()
    CursorProp.BringToFront()
  End Sub
  '-----------------------------------------------------------------------------
  'all font sizes
  '-----------------------------------------------------------------------------
  Private Sub butFontSize6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize6.Click
    ' Each font-size button passes the number in its own name to SetAllFonts, from 6 up to 30.
    SetAllFonts(6)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize7.Click
    SetAllFonts(7)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize8.Click
    SetAllFonts(8)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize9.Click
    SetAllFonts(9)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize10.Click
    SetAllFonts(10)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize11.Click
    SetAllFonts(11)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize12.Click
    SetAllFonts(12)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize14.Click
    SetAllFonts(14)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize16.Click
    SetAllFonts(16)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize18.Click
    SetAllFonts(18)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize20.Click
    SetAllFonts(20)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize24.Click
    SetAllFonts(24)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butFontSize30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFontSize30.Click
    SetAllFonts(30)
  End Sub
  '-----------------------------------------------------------------------------
  'all marker sizes
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize0.Click
    ' Marker size buttons pass 0 to 8, the same values the digit keys send in Main_KeyDown.
    setAllMarkerSizes(0)
  End Sub
  '---------------------------------------------------------------------------
  Private Sub butMarkSize1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize1.Click
    setAllMarkerSizes(1)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize2.Click
    setAllMarkerSizes(2)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize3.Click
    setAllMarkerSizes(3)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize4.Click
    setAllMarkerSizes(4)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize5.Click
    setAllMarkerSizes(5)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize6.Click
    setAllMarkerSizes(6)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize7.Click
    setAllMarkerSizes(7)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkSize8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkSize8.Click
    setAllMarkerSizes(8)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType0.Click
    ' Marker type buttons pass indices 0 to 17 in the order of their names; what each index draws
    ' is decided inside setAllMarkerTypes.
    setAllMarkerTypes(0)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType1.Click
    setAllMarkerTypes(1)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType2.Click
    setAllMarkerTypes(2)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType3.Click
    setAllMarkerTypes(3)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType4.Click
    setAllMarkerTypes(4)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType5.Click
    setAllMarkerTypes(5)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType6.Click
    setAllMarkerTypes(6)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType7.Click
    setAllMarkerTypes(7)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType8.Click
    setAllMarkerTypes(8)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType9.Click
    setAllMarkerTypes(9)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType10.Click
    setAllMarkerTypes(10)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType11.Click
    setAllMarkerTypes(11)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType12.Click
    setAllMarkerTypes(12)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType13.Click
    setAllMarkerTypes(13)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType14.Click
    setAllMarkerTypes(14)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType15.Click
    setAllMarkerTypes(15)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType16.Click
    setAllMarkerTypes(16)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkType17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkType17.Click
    setAllMarkerTypes(17)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butMarkTransparent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMarkTransparent.Click
    ' Transparency is set here curve by curve rather than through a shared setter; with no tabs to
    ' change the handler exits before toggling, so the button's check state stays as it was.
    Dim atabsToChange As New List(Of xyPlotTab)
    atabsToChange = GetAllTabsToChange()
    If atabsToChange.Count = 0 Then Exit Sub

    'toggle checkbox managed by the sender
    butMarkTransparent.Checked = Not butMarkTransparent.Checked

    'actually do the work
    Dim atc As xyPlotTab
    For Each atc In atabsToChange
      With atc.xyGraph
        Dim i As Integer
        ' Walks every curve in the graph's list, with no filter on visibility.
        For i = 0 To atc.xyGraph.CurveList.Count - 1
          atc.xyGraph.CurveList(i).transpmarker = butMarkTransparent.Checked
        Next i
        ' Without window synchronisation each tab is redrawn on its own inside the loop; with it,
        ' one synchronised redraw of the active plot follows the loop instead.
        If Not SynchWindowsEnabled Then RedrawXYandCursorsOfTab(atc, False, False, False, False, False, True, True)
      End With
    Next atc

    If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleNone.Click
    ' Connect styles map to indices 0 to 7 in this order: none, linear, step first, step middle,
    ' step second, histogram line, histogram half, histogram full.
    setAllConnectStyles(0)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleLinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleLinear.Click
    setAllConnectStyles(1)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleStepFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleStepFirst.Click
    setAllConnectStyles(2)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleStepMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleStepMiddle.Click
    setAllConnectStyles(3)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleStepSecond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleStepSecond.Click
    setAllConnectStyles(4)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleHistogramLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleHistogramLine.Click
    setAllConnectStyles(5)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleHistogramHalf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleHistogramHalf.Click
    setAllConnectStyles(6)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butConnectStyleHistogramFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConnectStyleHistogramFull.Click
    setAllConnectStyles(7)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butGridLineWidthsolid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth1solid.Click
    ' Grid buttons combine a width of 1, 3 or 5 with a flag that is True only for the dashed
    ' variants.
    setGridLineWidth(1, False)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub ButGridLineWidthdashed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth1dashed.Click
    setGridLineWidth(1, True)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butGridLineWidth3solid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth3solid.Click
    setGridLineWidth(3, False)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub ButGridLineWidth3dashed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth3dashed.Click
    setGridLineWidth(3, True)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub butGridLineWidth5solid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth5solid.Click
    setGridLineWidth(5, False)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub ButGridLineWidth5dashed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGridLineWidth5dashed.Click
    setGridLineWidth(5, True)
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub CursorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub
  '-----------------------------------------------------------------------------
  Private Sub Main_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Most letter keys act without any modifier check and simply click the matching menu item, so
    ' the menu handler does the real work; only D, S, W, X, Y, Z and the arrows look at modifiers.
    Select Case e.KeyCode
      '---vbkeyescape - escape all waiting operations
      Case Keys.Escape
        ' Only sets the shared flag; this handler never clears it.
        EscapeKeyPressed = True
        '---single number - set marker for all files
      Case Keys.D0
        ' Digits 0 to 8 set the marker size of every selected plot, matching the marker size
        ' buttons.
        setAllMarkerSizes(0)
      Case Keys.D1
        setAllMarkerSizes(1)
      Case Keys.D2
        setAllMarkerSizes(2)
      Case Keys.D3
        setAllMarkerSizes(3)
      Case Keys.D4
        setAllMarkerSizes(4)
      Case Keys.D5
        setAllMarkerSizes(5)
      Case Keys.D6
        setAllMarkerSizes(6)
      Case Keys.D7
        setAllMarkerSizes(7)
      Case Keys.D8
        setAllMarkerSizes(8)

      Case Keys.Home, Keys.A
        '---home - Autoscale
        If True Then
          ' Marks the key handled before autoscaling, so it is not passed on for default
          ' processing.
          e.Handled = True
          Me.menuViewAutoscale.PerformClick()
        End If
        '---end - previous scale
      Case Keys.End, Keys.B
        If True Then
          e.Handled = True
          Me.menuViewPrevious.PerformClick()
        End If
        '---C - copy bitmap to clipboard
      Case Keys.C
        ' Plain C already copies the graph bitmap; no Control key is needed.
        Me.menuEditCopyBMPToClipboard.PerformClick()

        '---D - duplicate graph
      Case Keys.D
        ' Duplicating needs both Shift and Control, so a plain D does nothing.
        If e.Shift And e.Control Then
          Me.menuEditDuplicateGraph.PerformClick()
        End If
        '---G - graph properties
      Case Keys.G
        Me.menuGraphProperties.PerformClick()
        '---H - highlight curve at cursor
      Case Keys.H
        ' False highlights the curve under the cursor; J passes True to highlight the sweep.
        HighlightCursorCurve(False)
        '---J - highlight sweep at cursor
      Case Keys.J
        HighlightCursorCurve(True)
        '---K - graph cursor properties
      Case Keys.K
        Me.menuGraphCursorProperties.PerformClick()
        '---L - show cursors
      Case Keys.L
        toggleCursors()
        '---M - make note
      Case Keys.M
        Me.menuEditCreateNoteFromCursor.PerformClick()
        '---N - next view
      Case Keys.N
        Me.menuViewNext.PerformClick()
        '---O - options
      Case Keys.O
        ' Options opens modally, so this handler waits until it closes.
        Options.ShowDialog()
        '---P - print
      Case Keys.P
        Me.menuFilePrintGraph.PerformClick()
        '---Q - previous worksheet 
      Case Keys.Q
        ' Steps to the previous worksheet tab, clamped at index 0 so Q on the first tab stays
        ' there.
        If Not ActiveTabControl() Is Nothing Then ActiveTabControl().SelectedIndex = Math.Max(0, ActiveTabControl().SelectedIndex - 1)
        '---R - redraw graph
      Case Keys.R
        Me.menuViewRedrawGraph.PerformClick()
        '---S - save graph
      Case Keys.S
        ' Control+S returns here without saving; only S without Control saves the bitmap.
        If e.Control Then Exit Sub
        Me.menuFileSaveGraphBitmap.PerformClick()
        '---W - next worksheet
      Case Keys.W
        ' Advances to the next worksheet tab unless Control is held.
        If Not (ActiveTabControl() Is Nothing) And (Not e.Control) Then ActiveTabControl().SelectedIndex += 1
        '---X - AutoscaleX
        '---Y - AutoscaleY
        '---Z - zoom
      Case Keys.X
        ' Alt+X with the active cursor visible exits without autoscaling X; the Y case below does
        ' the same for Y.
        If e.Alt AndAlso ActiveTab() IsNot Nothing AndAlso ActiveTab().ActiveCursor.visible = True Then Exit Sub
        Me.menuViewAutoscaleX.PerformClick()
      Case Keys.Y
        If e.Alt AndAlso ActiveTab() IsNot Nothing AndAlso ActiveTab().ActiveCursor.visible = True Then Exit Sub
        Me.menuViewAutoscaleY.PerformClick()
      Case Keys.Z
        ' Alt+Z returns early only when both cursors are visible.
        If e.Alt AndAlso ActiveTab() IsNot Nothing AndAlso ActiveTab().Cursor1.visible = True AndAlso ActiveTab().Cursor2.visible = True Then Exit Sub

        '---arrows - move active cursor, or pan the graph when no cursor is visible
      Case Keys.Right, Keys.NumPad6
        ' The key is marked handled before the tab check, so an arrow is consumed even when no
        ' plot is active.
        e.Handled = True
        If ActiveTab() Is Nothing Then Exit Sub
        Dim panStep As Double
        Dim panRange As range
        ' A visible active cursor moves unless Alt is held; Alt or a hidden cursor turns the same
        ' key into a pan of the X range.
        If (ActiveTab().ActiveCursor.visible = True) And (Not e.Alt) Then
          'right
          If e.Control Then
            CursorProp.MoveActiveCursorSampleRight()
          ElseIf e.Shift Then
            CursorProp.MoveActiveCursorGridRight()
          Else
            CursorProp.MoveActiveCursorPixelRight()
          End If
          UpdateCursors()
        Else
          'pan right
          If Not IsNumeric(Options.cmbPanFactor.Text) Then Exit Sub
          ' On a logarithmic X axis the pan ignores the pan factor and shifts by one decade: a
          ' range of 1 to 100 becomes 10 to 1000.
          If activeXYplot().LogX Then
            panRange.max = activeXYplot().Xrange.max * 10
            panRange.min = activeXYplot().Xrange.min * 10
          Else
            ' On a linear axis the step is the pan factor taken as a percentage of the visible
            ' width: factor 10 on 0 to 200 gives a step of 20, so the range becomes 20 to 220.
            ' CInt rounds a fractional factor first.
            panStep = CInt(Options.cmbPanFactor.Text) / 100 * (activeXYplot().Xrange.max - activeXYplot().Xrange.min)
            panRange = activeXYplot().Xrange
            panRange.min = panRange.min + panStep
            ' Both bounds move by the same step, so the visible width stays the same.
            panRange.max = panRange.max + panStep
          End If
          ' Writes the shifted range back to the active plot before the redraw.
          activeXYplot().Xrange = panRange
          ' With the Y autoscale lock menu item checked, the redraw passes True as its third and
          ' sixth arguments; otherwise the no-pan-extension option goes in as the fourth.
          If menuSessionLockYautoscale.Checked Then
            RedrawSynchActiveXY(False, True, True, False, False, True)
          Else
            RedrawSynchActiveXY(False, True, False, Options.ckbNoPanExtension.Checked)
          End If
        End If

      ' Mirror of the right arrow: the cursor moves left, a linear range shifts down by the same
      ' percentage step, and a log range drops one decade (10 to 1000 becomes 1 to 100).
      Case Keys.Left, Keys.NumPad4
        e.Handled = True
        If ActiveTab() Is Nothing Then Exit Sub
        Dim panStep As Double
        Dim panRange As range
        If (ActiveTab().ActiveCursor.visible = True) And (Not e.Alt) Then
          'left
          If e.Control Then
            CursorProp.MoveActiveCursorSampleLeft()
          ElseIf e.Shift Then
            CursorProp.MoveActiveCursorGridLeft()
          Else
            CursorProp.MoveActiveCursorPixelLeft()
          End If
          UpdateCursors()
        Else
          'pan left
          If Not IsNumeric(Options.cmbPanFactor.Text) Then Exit Sub
          If activeXYplot().LogX Then
            panRange.min = activeXYplot().Xrange.min / 10
            panRange.max = activeXYplot().Xrange.max / 10
          Else
            panStep = CInt(Options.cmbPanFactor.Text) / 100 * (activeXYplot().Xrange.max - activeXYplot().Xrange.min)
            panRange = activeXYplot().Xrange
            panRange.min = panRange.min - panStep
            panRange.max = panRange.max - panStep
          End If
          activeXYplot().Xrange = panRange
          If menuSessionLockYautoscale.Checked Then
            RedrawSynchActiveXY(False, True, True, False, False, True)
          Else
            RedrawSynchActiveXY(False, True, False, Options.ckbNoPanExtension.Checked)
          End If
        End If

      Case Keys.Up, Keys.NumPad8
        e.Handled = True
        If ActiveTab() Is Nothing Then Exit Sub
        Dim savedIdx As Integer
        Dim panStep As Double
        Dim panRange As range
        ' With a visible cursor and no Alt, Up moves the active cursor to the nearest
        ' lower-numbered curve that is visible, skipping hidden ones.
        If ActiveTab().ActiveCursor.visible = True And (Not e.Alt) Then
          'up
          savedIdx = ActiveTab().ActiveCursor.curveIDX
          ' Each pass steps the index down by one. With curves 0 to 3, the cursor on 3, curve 2
          ' hidden and curve 1 visible, it tries 2, goes on, and stops at 1; if 2, 1 and 0 are all
          ' hidden it reaches 0 and restores 3.
          Do
            CursorProp.SetActiveCursorToCurveNumber(ActiveTab().ActiveCursor.curveIDX - 1)
            If activeXYplot().CurveList(ActiveTab().ActiveCursor.curveIDX).visible Then
              Exit Do
            ElseIf ActiveTab().ActiveCursor.curveIDX <= (0) Then
              'we are the first one, and we stays that way
              ActiveTab().ActiveCursor.curveIDX = savedIdx
              Exit Do
            End If

          Loop Until ActiveTab().ActiveCursor.curveIDX <= (0)
          ' Keeps the cursor at the same X value on its new curve, then reloads the properties
          ' dialog from the graph.
          ActiveTab().ActiveCursor.MoveToXvalueInSweep(ActiveTab().ActiveCursor.x)
          CursorProp.getValuesFromGraph()
        Else
          'pan up
          If Not IsNumeric(Options.cmbPanFactor.Text) Then Exit Sub
          ' Pans Y like the X pan: one decade up on a log axis, otherwise the pan factor
          ' percentage of the visible height. This path passes no Y autoscale lock arguments.
          If activeXYplot().LogY Then
            panRange.max = activeXYplot().Yrange.max * 10
            panRange.min = activeXYplot().Yrange.min * 10
          Else
            panStep = CInt(Options.cmbPanFactor.Text) / 100 * (activeXYplot().Yrange.max - activeXYplot().Yrange.min)
            panRange = activeXYplot().Yrange
            panRange.min = panRange.min + panStep
            panRange.max = panRange.max + panStep
          End If
          activeXYplot().Yrange = panRange
          RedrawSynchActiveXY(False, True, False, Options.ckbNoPanExtension.Checked)
        End If

      Case Keys.Down, Keys.NumPad2
        e.Handled = True
        If ActiveTab() Is Nothing Then Exit Sub
        Dim savedIdx As Integer
        Dim panStep As Double
        Dim panRange As range
        ' Down runs the same search upward through the indices, stopping at the last curve, index
        ' Count - 1, and restoring the start if every later curve is hidden.
        If ActiveTab().ActiveCursor.visible = True And (Not e.Alt) Then
          'down
          savedIdx = ActiveTab().ActiveCursor.curveIDX
          Do
            CursorProp.SetActiveCursorToCurveNumber(ActiveTab().ActiveCursor.curveIDX + 1)
            If activeXYplot().CurveList(ActiveTab().ActiveCursor.curveIDX).visible Then
              Exit Do
            ElseIf ActiveTab().ActiveCursor.curveIDX >= (activeXYplot().CurveList.Count - 1) Then
              'we are the last one, and we stays that way
              ActiveTab().ActiveCursor.curveIDX = savedIdx
              Exit Do
            End If

          Loop Until ActiveTab().ActiveCursor.curveIDX >= (activeXYplot().CurveList.Count - 1)

          ActiveTab().ActiveCursor.MoveToXvalueInSweep(ActiveTab().ActiveCursor.x)
          CursorProp.getValuesFromGraph()
        Else
          'pan down
          If Not IsNumeric(Options.cmbPanFactor.Text) Then Exit Sub
          ' Log Y axis: one decade down, e.g. 10 to 1000 becomes 1 to 100.
          If activeXYplot().LogY Then
            panRange.min = activeXYplot().Yrange.min / 10
            panRange.max = activeXYplot().Yrange.max / 10
          Else
            panStep = CInt(Options.cmbPanFactor.Text) / 100 * (activeXYplot().Yrange.max - activeXYplot().Yrange.min)
            panRange = activeXYplot().Yrange
            panRange.min = panRange.min - panStep
            panRange.max = panRange.max - panStep
          End If
          activeXYplot().Yrange = panRange
          RedrawSynchActiveXY(False, True, False, Options.ckbNoPanExtension.Checked)
        End If

        '---space - switch active cursor
      Case Keys.Space
        e.Handled = True
        If ActiveTab() Is Nothing Then Exit Sub
        ' Space switches to the other cursor only when that cursor is visible; otherwise the
        ' active index stays.
        Select Case ActiveTab().ActiveCursorIndex
          Case 1
            If ActiveTab().Cursor2.visible Then ActiveTab().ActiveCursorIndex = 2
          Case 2
            If ActiveTab().Cursor1.visible Then ActiveTab().ActiveCursorIndex = 1
        End Select
        ' The cursors are redrawn, and an open properties dialog reloaded, whether or not the
        ' index changed.
        UpdateCursors()
        If CursorProp.Visible Then CursorProp.getValuesFromGraph()
        '---PageUp - zoom in
      Case Keys.Add, Keys.PageUp, Keys.Oemplus
        ' Keypad plus, PageUp and the main plus key all zoom in; the three matching minus keys
        ' zoom out.
        Me.menuViewZoomIn.PerformClick()
        '---PageDown - zoom out
      Case Keys.Subtract, Keys.PageDown, Keys.OemMinus
        Me.menuViewZoomOut.PerformClick()
    End Select
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub menuGraph_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGraph.DropDownOpening
    Dim bCheck As Boolean = False
    ' The nested single-line If checks for an active tab before reading its cursor; with no tab
    ' the menu item ends up unchecked.
    If ActiveTab() IsNot Nothing Then If ActiveTab().ActiveCursor.visible Then bCheck = True

    Me.menuGraphShowCursors.Checked = bCheck

  End Sub
  '-----------------------------------------------------------------------------
  Private Sub menuWindowArrangeWindowsInColumns_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuWindowArrangeWindowsInColumns.DropDownOpening
    ' Every column layout item is disabled first, then the N-column item is enabled when there are
    ' at least N MDI children. With 3 children, 1 to 3 columns are enabled and 4 to 8 stay
    ' disabled; with none, all stay disabled.
    Dim cnt As Integer = Me.MdiChildren.Length

    Dim itm As Object
    For Each itm In Me.menuWindowArrangeWindowsInColumns.DropDownItems
      CType(itm, ToolStripMenuItem).Enabled = False
    Next itm

    If cnt >= 1 Then
      Me.menuWindowArrange1Col.Enabled = True
    End If
    If cnt >= 2 Then
      Me.menuWindowArrange2Col.Enabled = True
    End If
    If cnt >= 3 Then
      Me.menuWindowArrange3Col.Enabled = True
    End If
    If cnt >= 4 Then
      Me.menuWindowArrange4Col.Enabled = True
    End If
    If cnt >= 5 Then
      Me.menuWindowArrange5Col.Enabled = True
    End If
    If cnt >= 6 Then
      Me.menuWindowArrange6Col.Enabled = True
    End If
    If cnt >= 7 Then
      Me.menuWindowArrange7Col.Enabled = True
    End If
    If cnt >= 8 Then
      Me.menuWindowArrange8Col.Enabled = True
    End If
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub menuWindowArrangeWindowsInRows_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuWindowArrangeWindowsInRows.DropDownOpening
    ' Same rule for rows: N or more child windows enable the N-row item, and any other entry stays
    ' disabled.
    Dim cnt As Integer = Me.MdiChildren.Length

    Dim itm As Object
    For Each itm In Me.menuWindowArrangeWindowsInRows.DropDownItems
      CType(itm, ToolStripMenuItem).Enabled = False
    Next itm

    If cnt >= 1 Then
      Me.menuWindowArrange1Row.Enabled = True
    End If
    If cnt >= 2 Then
      Me.menuWindowArrange2Row.Enabled = True
    End If
    If cnt >= 3 Then
      Me.menuWindowArrange3Row.Enabled = True
    End If
    If cnt >= 4 Then
      Me.menuWindowArrange4Row.Enabled = True
    End If
    If cnt >= 5 Then
      Me.menuWindowArrange5Row.Enabled = True
    End If
    If cnt >= 6 Then
      Me.menuWindowArrange6Row.Enabled = True
    End If
    If cnt >= 7 Then
      Me.menuWindowArrange7Row.Enabled = True
    End If
    If cnt >= 8 Then
      Me.menuWindowArrange8Row.Enabled = True
    End If
  End Sub
  '-----------------------------------------------------------------------------
  Private Sub FrontAllForms(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' Runs each time Main is activated and raises whichever of these tool windows are visible.
    ' Each window has its own Try, so a failure on one does not stop the rest, and the exceptions
    ' are discarded.
    Try
      If CurveEditor.Visible Then CurveEditor.BringToFront()
    Catch ex As Exception

    End Try

    Try
      If AdvancedLoadCurve.Visible Then AdvancedLoadCurve.BringToFront()
    Catch ex As Exception

    End Try

    Try
      If LoadMultiple.Visible Then LoadMultiple.BringToFront()
    Catch ex As Exception

    End Try

    Try
      If CurveStatistics.Visible Then CurveStatistics.BringToFront()
    Catch ex As Exception

    End Try

    Try
      If GainOffset.Visible Then GainOffset.BringToFront()
    Catch ex As Exception

    End Try

    Try
      If Normalize.Visible Then Normalize.BringToFront()
    Catch ex As Exception

    End Try

    Try
      ' Windows raised later end above those raised earlier, so Xmatch is topmost of this set when
      ' several are visible.
      If Xmatch.Visible Then Xmatch.BringToFront()
    Catch ex As Exception

    End Try
    ' Graph and Cursor Properties are not raised here: under Mono raising a window activates it, which
    ' closed Main's menus as they opened. Their "on top" options keep them in front.
  End Sub

  '-----------------------------------------------------------------------------
End Class
