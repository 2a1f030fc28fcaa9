' Handles the main window's commands for reloading curves, recoloring them, laying out the MDI
' child windows, setting window size and position, switching session modes, opening help and
' choosing legend columns. Commands that act on graphs get their targets from GetAllTabsToChange.
' When SynchWindowsEnabled is off, each tab is redrawn inside the loop; when it is on, one
' RedrawSynchActiveXY call runs after the loop. Layout routines call ZeroAdjustWindowPositions
' first, so child coordinates start at 0,0 before edges are measured or snapped. Menu groups that
' act like radio buttons are kept exclusive by setting every item's Checked value in each handler.
' Toolbar buttons forward to menu items with PerformClick, so each command's logic lives in one
' menu handler.
Partial Public Class Main
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Reloads every curve of every target tab from the data file and columns stored on that curve,
  ''' filling the existing curve object. A failure only shows a message, and the loop goes on with
  ''' the next curve.
  ''' </summary>
  Private Sub ReloadAllCurves()
    ' The confirmation is asked only when the option is checked, and any answer other than OK
    ' cancels the whole reload.
    If Options.ckbAskBeforeReloadCurve.Checked Then
      If MessageBox.Show("Do you want to reload all curves?", "Reload Curves", MessageBoxButtons.OKCancel) <> DialogResult.OK Then
        Exit Sub
      End If
    End If
    Dim ErrLine As Integer
    Dim TabList As New List(Of xyPlotTab)
    ' An empty list means there is no tab to act on, so the method returns before reading any
    ' options or redrawing.
    TabList = GetAllTabsToChange()
    If TabList.Count = 0 Then
      Exit Sub
    End If
    ' The auto-scale choice is read once, so every tab in this run uses the same value for both
    ' axes.
    Dim AutoScale As Boolean = Options.ckbAutoScaleReloadAllCurves.Checked
    For Each Tab As xyPlotTab In TabList
      With Tab
        With .xyGraph.CurveList
          For i As Integer = 0 To .Count - 1
            ' After a failed load the message text depends on ErrLine: -1 selects the
            ' could-not-open text, and any other value is reported as the number of the corrupt
            ' line.
            If IO.LoadCurveFromFile(.Item(i).datafile, .Item(i), ErrLine, .Item(i).xcolumn, .Item(i).ycolumn) = False Then
              'Curve is not yet loaded
              If ErrLine = -1 Then
                MessageBox.Show("Unable to open file""" & .Item(i).datafile & """!")
              Else
                MessageBox.Show("Line " & ErrLine.ToString & " corrupt in file """ & .Item(i).datafile & """!")
              End If
            End If
          Next
        End With
        ' With synchronized windows, the per-tab redraw is skipped because the single synchronized
        ' redraw after the loop also updates the shared limits.
        If SynchWindowsEnabled = False Then
          RedrawXYandCursorsOfTab(Tab, AutoScale, AutoScale, False, False, False, True, True)
        End If
      End With
    Next

    'Update synchlimits & timeaxis limits
    If SynchWindowsEnabled Then
      RedrawSynchActiveXY(AutoScale, False, False, False)
    End If

    ' Menus are refreshed last so they reflect the reloaded state of the active graph.
    UpdateActiveGraphMenus()
  End Sub

  ''' <summary>
  ''' Gives each curve a color number equal to its index, so with three curves they get 0, 1 and 2.
  ''' NewColorCount becomes 3, and numbering for later curves starts after them.
  ''' </summary>
  Private Sub menuGraphArrangeCurveColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGraphArrangeCurveColors.Click
    Dim TabList As New List(Of xyPlotTab)
    TabList = GetAllTabsToChange()
    If TabList.Count = 0 Then
      Exit Sub
    End If
    Dim LastCurve As Integer
    For Each Tab As xyPlotTab In TabList
      ' With no curves, LastCurve is -1, so the loop is skipped and NewColorCount is set to 0.
      LastCurve = Tab.xyGraph.CurveList.Count - 1
      For i As Integer = 0 To LastCurve
        Tab.xyGraph.CurveList(i).linecolorno = i
      Next
      Tab.NewColorCount = LastCurve + 1
      RedrawXYandCursorsOfTab(Tab, False, False, False, False, False, True, True)
    Next
  End Sub

  Private Sub menuWindowFitSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowFitSize.Click
    FitMainWindowSize()
  End Sub

  ''' <summary>
  ''' Snaps child windows to the outer borders and to each other's edges. Edges within 25 pixels
  ''' (DeltaDistance) snap. Neighbours snap only when they share more than 40 pixels (MinOverlap)
  ''' along the other axis. The horizontal pass runs fully before the vertical pass.
  ''' </summary>
  Friend Sub AdjustExactWindowPositions()
    'Adjusts the positions of all windows to border lines if they are very close
    Dim ChildOne, ChildTwo As Child
    Dim i, j, Distance As Integer
    Dim DeltaDistance As Integer = 25
    Dim MinOverlap As Integer = 40

    ' The method does nothing with no children or while the active child is maximized, because
    ' positions cannot be adjusted in that state.
    If MdiChildren.Length < 1 Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      Exit Sub
    End If

    ' Shifting the windows so the leftmost and topmost edges are at 0 first lets the snap-to-zero
    ' steps below use plain coordinates.
    ZeroAdjustWindowPositions()
    'Vertical Bondaries
    'Set all windows closer to the left window-border to x=0
    '-------------------------------------------------------
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' For example, a window at X=18 moves to X=0, and a window at X=30 stays where it is.
      If ChildOne.Location.X < DeltaDistance Then
        ChildOne.Location = New Point(0, ChildOne.Location.Y)
      End If
    Next
    'Align windows closer to the right border
    '----------------------------------------
    Dim RightBorder As Integer = 0
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' RightBorder is the largest right edge of all children. It is computed once and reused by
      ' both widening passes.
      RightBorder = Math.Max(RightBorder, ChildOne.Location.X + ChildOne.Width)
    Next
    'Extend all windows & add border to right border
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' Widens a window whose right edge is within 25 pixels of RightBorder. With RightBorder 800
      ' and a window at X 400 with width 390, the gap is 10, so the width becomes 400. The window
      ' that defines the border has a gap of 0, so its width does not change.
      If RightBorder - (ChildOne.Location.X + ChildOne.Width) < DeltaDistance Then
        ChildOne.Width = RightBorder - ChildOne.Location.X
      End If
    Next
    'Align windows to the right edge of a neighbouring window
    '--------------------------------------------------------
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      For j = 0 To MdiChildren.Length - 1
        If j <> i Then
          ChildTwo = DirectCast(MdiChildren(j), Child)
          ' Two windows count as neighbours only if their vertical ranges overlap by more than 40
          ' pixels, so windows that merely touch at a corner are left alone.
          If GetVerticalOverlap(ChildOne, ChildTwo) > MinOverlap Then 'if windows have vertical overlap by more than 40 pixels
            ' The distance is absolute, so ChildTwo snaps whether its left edge lies just left or
            ' just right of ChildOne's right edge. For example, a right edge at 500 and X 512 give
            ' 12, and ChildTwo moves to X 500.
            Distance = Math.Abs(ChildTwo.Location.X - (ChildOne.Location.X + ChildOne.Width))
            If Distance < DeltaDistance Then
              ' Only the location changes, so ChildTwo's right edge moves by the same amount and
              ' may no longer meet RightBorder.
              ChildTwo.Location = New Point(ChildOne.Location.X + ChildOne.Width, ChildTwo.Location.Y)
            End If
          End If
        End If
      Next
    Next
    'Extend all windows & add border to right border
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' This second widening pass reattaches windows whose right edge moved during neighbour
      ' snapping. A window pushed past RightBorder has a negative gap, which is also below 25, so
      ' its width shrinks back to end at RightBorder.
      If RightBorder - (ChildOne.Location.X + ChildOne.Width) < DeltaDistance Then
        ChildOne.Width = RightBorder - ChildOne.Location.X
      End If
    Next

    'Horizontal Bondaries
    'Set all windows closer to the top window-border to y=0
    '------------------------------------------------------
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' This mirrors the left-border step for the top edge: a Y below 25 becomes 0.
      If ChildOne.Location.Y < DeltaDistance Then
        ChildOne.Location = New Point(ChildOne.Location.X, 0)
      End If
    Next
    'Align windows closer to the lower border
    '----------------------------------------
    Dim LowerBorder As Integer = 0
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' LowerBorder is the largest bottom edge of all children and is not recomputed after the
      ' moves below.
      LowerBorder = Math.Max(LowerBorder, ChildOne.Location.Y + ChildOne.Height)
    Next
    'Extend all gadget-windows & add border to lower border
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' This stretches the height so the bottom edge meets LowerBorder when the gap is under 25
      ' pixels, using the same rule as the right border.
      If LowerBorder - (ChildOne.Location.Y + ChildOne.Height) < DeltaDistance Then
        ChildOne.Height = LowerBorder - ChildOne.Location.Y
      End If
    Next
    'Align windows to the lower edge of a neighbouring window
    '--------------------------------------------------------
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      For j = 0 To MdiChildren.Length - 1
        If j <> i Then
          ChildTwo = DirectCast(MdiChildren(j), Child)
          ' Vertically stacked windows must overlap horizontally by more than 40 pixels before one
          ' is snapped under the other.
          If GetHorizontalOverlap(ChildOne, ChildTwo) > MinOverlap Then 'if windows have horizontal overlap by more than 40 pixels
            Distance = Math.Abs(ChildTwo.Location.Y - (ChildOne.Location.Y + ChildOne.Height))
            If Distance < DeltaDistance Then
              ' This moves ChildTwo's top edge to ChildOne's bottom edge and keeps its X position.
              ChildTwo.Location = New Point(ChildTwo.Location.X, ChildOne.Location.Y + ChildOne.Height)
            End If
          End If
        End If
      Next
    Next
    'Extend all gadget-windows & add border to lower border
    For i = 0 To MdiChildren.Length - 1
      ChildOne = DirectCast(MdiChildren(i), Child)
      ' This repeats the bottom stretch because vertical snapping may have moved bottom edges away
      ' from LowerBorder or past it.
      If LowerBorder - (ChildOne.Location.Y + ChildOne.Height) < DeltaDistance Then
        ChildOne.Height = LowerBorder - ChildOne.Location.Y
      End If
    Next
  End Sub

  ''' <summary>
  ''' Returns the length shared by the two windows' Y ranges. For Y 0 with height 100 and Y 60 with
  ''' height 100, the result is min(100,160)-max(0,60)=40. That is not above MinOverlap, so such
  ''' windows do not snap. Edges that only touch give 0 from the formula.
  ''' </summary>
  Private Function GetVerticalOverlap(ByVal ChildOne As Child, ByVal ChildTwo As Child) As Integer
    'If ChildOne and ChildTwo overlap vertically, then
    'the function returns the overlap distance
    'Else, it returns 0
    If ChildTwo.Location.Y > ChildOne.Location.Y + ChildOne.Height Then Return 0
    If ChildOne.Location.Y > ChildTwo.Location.Y + ChildTwo.Height Then Return 0
    Return Math.Min(ChildOne.Location.Y + ChildOne.Height, ChildTwo.Location.Y + ChildTwo.Height) _
                        - Math.Max(ChildOne.Location.Y, ChildTwo.Location.Y)
  End Function

  ''' <summary>
  ''' This is the same calculation on the X ranges. For X 0 with width 300 and X 250 with width 300,
  ''' the overlap is 50, which allows vertical snapping.
  ''' </summary>
  Private Function GetHorizontalOverlap(ByVal ChildOne As Child, ByVal ChildTwo As Child) As Integer
    'If ChildOne and ChildTwo overlap horizontally, then
    'the function returns the overlap distance
    'Else, it returns 0
    If ChildTwo.Location.X > ChildOne.Location.X + ChildOne.Width Then Return 0
    If ChildOne.Location.X > ChildTwo.Location.X + ChildTwo.Width Then Return 0
    Return Math.Min(ChildOne.Location.X + ChildOne.Width, ChildTwo.Location.X + ChildTwo.Width) _
                        - Math.Max(ChildOne.Location.X, ChildTwo.Location.X)
  End Function

  ''' <summary>
  ''' Sizes the main form so it can hold every child window. The largest right edge and bottom edge
  ''' after zero-adjusting are passed to appWidth and appHeight, and their results become the form's
  ''' Size.
  ''' </summary>
  Friend Sub FitMainWindowSize()
    'Adjust SizeX and SizeY of the MainWindow, so that
    'it can completely display all windows
    If MdiChildren.Length < 1 Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      Exit Sub
    End If

    ZeroAdjustWindowPositions()
    Dim i, maxX, MaxY As Integer
    ' The start values of -1000000 are always replaced, because the early exit guarantees at least
    ' one child.
    maxX = -1000000
    MaxY = -1000000
    For i = 0 To MdiChildren.Length - 1
      maxX = Math.Max(MdiChildren(i).Location.X + MdiChildren(i).Size.Width, maxX)
      MaxY = Math.Max(MdiChildren(i).Location.Y + MdiChildren(i).Size.Height, MaxY)
    Next
    WindowState = FormWindowState.Normal  'Necessary for setting Size properly !
    Size = New Size(appWidth(maxX), appHeight(MaxY))
  End Sub

  ''' <summary>
  ''' Shifts all children by the smallest X and the smallest Y, so children at X 50 and 120 end up
  ''' at 0 and 70.
  ''' </summary>
  Friend Sub ZeroAdjustWindowPositions()
    'Adjust positions of all child windows so that leftmost x-position = 0
    'as well as topmost y-position = 0
    Dim i, MinX, MinY As Integer
    If MdiChildren.Length < 1 Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      Exit Sub
    End If
    MinX = 1000000
    MinY = 1000000
    For i = 0 To MdiChildren.Length - 1
      ' This also restores any minimized or maximized child to Normal as part of the measurement.
      MdiChildren(i).WindowState = FormWindowState.Normal  'Necessary to set location properly
      MinX = Math.Min(MdiChildren(i).Location.X, MinX)
      MinY = Math.Min(MdiChildren(i).Location.Y, MinY)
    Next
    For i = 0 To MdiChildren.Length - 1
      MdiChildren(i).Location = New Point(MdiChildren(i).Location.X - MinX, MdiChildren(i).Location.Y - MinY)
    Next
  End Sub

  ''' <summary>
  ''' Only toggles the check mark. The CheckedChanged handler then applies the change through
  ''' SetChildrenFreezeValues. Nothing toggles when there is no active child or it is maximized.
  ''' </summary>
  Private Sub menuWindowFreeze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowFreeze.Click
    If ActiveWindow Is Nothing Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      Exit Sub
    End If
    menuWindowFreeze.Checked = Not menuWindowFreeze.Checked
  End Sub

  ''' <summary>
  ''' Fills the shared WindowSizePos dialog with the main form's bounds and applies what the user
  ''' enters.
  ''' </summary>
  Private Sub menuWindowMainSizeAndPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowMainSizeAndPosition.Click
    With WindowSizePos
      .Text = "Application Size and Position"
      .txtX.Text = Location.X.ToString
      .txtY.Text = Location.Y.ToString
      .txtWidth.Text = Width.ToString
      .txtHeight.Text = Height.ToString
      If .ShowDialog = DialogResult.OK Then
        ' Each pair is applied only if both of its fields are numeric. CInt rounds text such as
        ' "12.6" to 13.
        If IsNumeric(WindowSizePos.txtX.Text) And IsNumeric(WindowSizePos.txtY.Text) Then Location = New Point(CInt(WindowSizePos.txtX.Text), CInt(WindowSizePos.txtY.Text))
        If IsNumeric(WindowSizePos.txtWidth.Text) And IsNumeric(WindowSizePos.txtHeight.Text) Then
          Width = CInt(WindowSizePos.txtWidth.Text)
          Height = CInt(WindowSizePos.txtHeight.Text)
        End If
      End If
    End With
    ' WindowResizeEnd runs even when the dialog is cancelled.
    WindowResizeEnd()
  End Sub

  Private Sub menuWindowCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowCascade.Click
    ' Built-in MDI layouts trigger a redraw of all graphs only when the redraw-on-size-change
    ' option is checked.
    LayoutMdi(MdiLayout.Cascade)
    If Options.ckbRedrawSizeChange.Checked Then
      RedrawAllGraphs()
    End If
  End Sub

  Private Sub menuWindowTileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowTileHorizontal.Click
    LayoutMdi(MdiLayout.TileHorizontal)
    If Options.ckbRedrawSizeChange.Checked Then
      RedrawAllGraphs()
    End If
  End Sub

  Private Sub menuWindowTileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowTileVertical.Click
    LayoutMdi(MdiLayout.TileVertical)
    If Options.ckbRedrawSizeChange.Checked Then
      RedrawAllGraphs()
    End If
  End Sub

  Private Sub menuWindowArrangeIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrangeIcons.Click
    ' Arranging icons does not trigger a redraw.
    LayoutMdi(MdiLayout.ArrangeIcons)
  End Sub

  Private Sub menuWindowArrange1Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange1Col.Click
    ' Each of the eight column items passes its own column count to ArrangeWindowsInColumns.
    ArrangeWindowsInColumns(1)
  End Sub

  Private Sub menuWindowArrange2Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange2Col.Click
    ArrangeWindowsInColumns(2)
  End Sub

  Private Sub menuWindowArrange3Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange3Col.Click
    ArrangeWindowsInColumns(3)
  End Sub

  Private Sub menuWindowArrange4Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange4Col.Click
    ArrangeWindowsInColumns(4)
  End Sub

  Private Sub menuWindowArrange5Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange5Col.Click
    ArrangeWindowsInColumns(5)
  End Sub

  Private Sub menuWindowArrange6Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange6Col.Click
    ArrangeWindowsInColumns(6)
  End Sub

  Private Sub menuWindowArrange7Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange7Col.Click
    ArrangeWindowsInColumns(7)
  End Sub
  Private Sub menuWindowArrange8Col_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange8Col.Click
    ArrangeWindowsInColumns(8)
  End Sub

  Private Sub menuWindowArrange1Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange1Row.Click
    ' Each of the eight row items passes its own row count to ArrangeWindowsInRows.
    ArrangeWindowsInRows(1)
  End Sub

  Private Sub menuWindowArrange2Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange2Row.Click
    ArrangeWindowsInRows(2)
  End Sub

  Private Sub menuWindowArrange3Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange3Row.Click
    ArrangeWindowsInRows(3)
  End Sub

  Private Sub menuWindowArrange4Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange4Row.Click
    ArrangeWindowsInRows(4)
  End Sub

  Private Sub menuWindowArrange5Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange5Row.Click
    ArrangeWindowsInRows(5)
  End Sub

  Private Sub menuWindowArrange6Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange6Row.Click
    ArrangeWindowsInRows(6)
  End Sub

  Private Sub menuWindowArrange7Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange7Row.Click
    ArrangeWindowsInRows(7)
  End Sub
  Private Sub menuWindowArrange8Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowArrange8Row.Click
    ArrangeWindowsInRows(8)
  End Sub

  ''' <summary>
  ''' Edits the active child's bounds with the same dialog used for the main form. The X and Y
  ''' fields are hidden while the child is maximized.
  ''' </summary>
  Private Sub menuWindowSizePos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowSizePos.Click
    Dim CanBeItemized As Boolean
    If ActiveWindow Is Nothing Then
      Exit Sub
    End If
    With WindowSizePos
      .Text = "Window Size and Position"
      .txtX.Text = ActiveWindow.Location.X.ToString
      .txtY.Text = ActiveWindow.Location.Y.ToString
      .txtWidth.Text = ActiveWindow.Width.ToString
      .txtHeight.Text = ActiveWindow.Height.ToString
      CanBeItemized = Not (ActiveWindow.WindowState = FormWindowState.Maximized)
      .txtX.Visible = CanBeItemized
      .txtY.Visible = CanBeItemized
      .lblX.Visible = CanBeItemized
      .lblY.Visible = CanBeItemized
      If .ShowDialog = DialogResult.OK Then
        If IsNumeric(WindowSizePos.txtX.Text) And IsNumeric(WindowSizePos.txtY.Text) Then ActiveWindow.Location = New Point(CInt(WindowSizePos.txtX.Text), CInt(WindowSizePos.txtY.Text))
        If IsNumeric(WindowSizePos.txtWidth.Text) And IsNumeric(WindowSizePos.txtHeight.Text) Then
          ' A maximized child fills the main client area, so its size is changed by growing or
          ' shrinking the main form by the difference. For example, width 600 with 700 entered
          ' adds 100 to the main form's Width.
          If ActiveWindow.WindowState = FormWindowState.Maximized Then
            Width += CInt(WindowSizePos.txtWidth.Text) - ActiveWindow.Width
            Height += CInt(WindowSizePos.txtHeight.Text) - ActiveWindow.Height
            If Options.ckbRedrawSizeChange.Checked Then
              RedrawXYandCursorsOfWindow(ActiveWindow, False, False, False, False, True, True)
            End If
          Else
            ActiveWindow.Width = CInt(WindowSizePos.txtWidth.Text)
            ActiveWindow.Height = CInt(WindowSizePos.txtHeight.Text)
          End If
        End If
      End If
      ' The dialog instance is shared, so the position fields are made visible again for its next
      ' use.
      .txtX.Visible = True
      .txtY.Visible = True
      .lblX.Visible = True
      .lblY.Visible = True
    End With
  End Sub

  Private Sub menuWindowMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowMinimize.Click
    If ActiveWindow Is Nothing Then
      Exit Sub
    End If
    ' This flips the active child between Minimized and Normal.
    If ActiveWindow.WindowState = FormWindowState.Minimized Then
      ActiveWindow.WindowState = FormWindowState.Normal
    Else
      ActiveWindow.WindowState = FormWindowState.Minimized
    End If
  End Sub

  Private Sub menuWindowFreeze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWindowFreeze.CheckedChanged
    SetChildrenFreezeValues()
  End Sub

  Private Sub menuSessionShowToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionShowToolbar.Click
    menuSessionShowToolbar.Checked = Not menuSessionShowToolbar.Checked
    ' Showing or hiding the toolbar changes the client area, so a maximized child is redrawn, and
    ' frozen children get their minimum size recomputed before the freeze sizes are applied again.
    ToolStrip1.Visible = menuSessionShowToolbar.Checked
    If ActiveWindow Is Nothing Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      RedrawSynchActiveXY(False, False, False, False)
    ElseIf menuWindowFreeze.Checked Then
      'Freeze Enabled
      'Then set window-sizes to appropriate values after toolbar visibility change.
      SetMinimumSizeFromChildren()
      ApplyFreezeSettingsToChilds()
    End If
  End Sub

  Private Sub menuSessionShowStatusbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionShowStatusbar.Click
    menuSessionShowStatusbar.Checked = Not menuSessionShowStatusbar.Checked
    ' This follows the same sequence as the toolbar toggle, for the status bar.
    StatusStrip1.Visible = menuSessionShowStatusbar.Checked
    If ActiveWindow Is Nothing Then
      Exit Sub
    End If
    If ActiveWindow.WindowState = FormWindowState.Maximized Then
      RedrawSynchActiveXY(False, False, False, False)
    ElseIf menuWindowFreeze.Checked Then
      'Freeze Enabled
      '--------------
      SetMinimumSizeFromChildren()
      'Then set window-sizes to appropriate values.
      ApplyFreezeSettingsToChilds()
    End If
  End Sub

  Private Sub menuSessionLockNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionLockNone.Click
    ' The four lock items form an exclusive group. Each handler checks its own item, clears the
    ' other three and then refreshes the graph menus.
    menuSessionLockNone.Checked = True
    menuSessionLockX.Checked = False
    menuSessionLockY.Checked = False
    menuSessionLockYautoscale.Checked = False
    UpdateActiveGraphMenus()
  End Sub

  Private Sub menuSessionLockX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionLockX.Click
    menuSessionLockNone.Checked = False
    menuSessionLockX.Checked = True
    menuSessionLockY.Checked = False
    menuSessionLockYautoscale.Checked = False
    UpdateActiveGraphMenus()
  End Sub

  Private Sub menuSessionLockY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionLockY.Click
    menuSessionLockNone.Checked = False
    menuSessionLockX.Checked = False
    menuSessionLockY.Checked = True
    menuSessionLockYautoscale.Checked = False
    UpdateActiveGraphMenus()
  End Sub

  Private Sub menuSessionLockYautoscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionLockYautoscale.Click
    menuSessionLockNone.Checked = False
    menuSessionLockX.Checked = False
    menuSessionLockY.Checked = False
    menuSessionLockYautoscale.Checked = True
    ' Only the Y-autoscale lock redraws at once, so the Y range is rescaled when this mode is
    ' chosen.
    RedrawSynchActiveXY(False, True, False, False, False, True)
    UpdateActiveGraphMenus()
  End Sub

  Private Sub menuSessionSynchronizeTabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchronizeTabs.Click
    ' SynchTabs and the menu check are kept equal by assigning one from the other.
    SynchTabs = Not SynchTabs
    menuSessionSynchronizeTabs.Checked = SynchTabs
    If SynchTabs Then
      For i As Integer = 0 To MdiChildren.Length - 1
        ' Turning synchronizing on copies the active window's selected tab index to every child,
        ' the active one included. Turning it off leaves the tabs as they are.
        DirectCast(MdiChildren(i), Child).TabControl1.SelectedIndex = ActiveWindow.TabControl1.SelectedIndex
        MdiChildren(i).Refresh()
      Next
    End If
  End Sub

  Private Sub menuSessionSynchXRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchXRange.Click
    ' The four range-synch items form an exclusive group. All four call synchRange with the same
    ' arguments, so only the item checked here tells the modes apart.
    menuSessionSynchNoneRange.Checked = False
    menuSessionSynchXRange.Checked = True
    menuSessionSynchYRange.Checked = False
    menuSessionSynchXYRange.Checked = False
    synchRange(True, False, False, False, True)
  End Sub

  Private Sub menuSessionSynchYRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchYRange.Click
    menuSessionSynchNoneRange.Checked = False
    menuSessionSynchXRange.Checked = False
    menuSessionSynchYRange.Checked = True
    menuSessionSynchXYRange.Checked = False
    synchRange(True, False, False, False, True)
  End Sub

  Private Sub menuSessionSynchNoneRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchNoneRange.Click
    menuSessionSynchNoneRange.Checked = True
    menuSessionSynchXRange.Checked = False
    menuSessionSynchYRange.Checked = False
    menuSessionSynchXYRange.Checked = False
    synchRange(True, False, False, False, True)
  End Sub

  Private Sub menuSessionSynchXYRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchXYRange.Click
    menuSessionSynchNoneRange.Checked = False
    menuSessionSynchXRange.Checked = False
    menuSessionSynchYRange.Checked = False
    menuSessionSynchXYRange.Checked = True
    synchRange(True, False, False, False, True)
  End Sub

  Private Sub menuSessionSynchronizeCursors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionSynchronizeCursors.Click
    ' The check is flipped before UpdateCursors runs, so that call sees the new state.
    menuSessionSynchronizeCursors.Checked = Not menuSessionSynchronizeCursors.Checked
    UpdateCursors()
  End Sub

  Private Sub menuSessionAutoReloadChangedData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSessionAutoReloadChangedData.Click
    menuSessionAutoReloadChangedData.Checked = Not menuSessionAutoReloadChangedData.Checked
    ' Enabling auto-reload runs the modified-file check at once. Disabling it only clears the
    ' check mark.
    If menuSessionAutoReloadChangedData.Checked Then
      ActiveFileModified()
    End If
  End Sub

  Private Sub menuHelpShowManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpShowManual.Click
    ' The manual is a help file in the help folder under the startup path.
    Dim helpfile As String
    helpfile = Application.StartupPath & "\help\VaryPlot.htm"
    Try
      ' The file is opened with its associated program. If that throws, the built-in Help window
      ' loads the file and is shown.
      Process.Start(helpfile)
    Catch ex As Exception
      'If no window for file is associated, use Browser to show content:
      Help.ShowManual(helpfile)
      Help.Show()
    End Try
  End Sub

  Private Sub menuHelpHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpHomepage.Click
    Dim address As String
    address = "http://www.plot-homepage.example"
    Try
      ' The homepage opens in the default handler, and any exception from starting it is swallowed
      ' without a message.
      Process.Start(address)
    Catch ex As Exception
    End Try
  End Sub

  Private Sub menuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpAbout.Click
    AboutBox1.ShowDialog()
  End Sub

  '--------------------
  'Set Columns of Legend
  '--------------------
  Private Sub SetLegendColumns(ByVal columns As Integer)
    ' Sets the legend column count on every target tab and also turns the legend on. Redraws
    ' follow the same per-tab or synchronized pattern as the curve reload.
    Dim TabList As New List(Of xyPlotTab)
    TabList = GetAllTabsToChange()
    If TabList.Count = 0 Then
      Exit Sub
    End If
    For Each Tab As xyPlotTab In TabList
      With Tab
        With .xyGraph
          .LegendColumns = columns
          .EnableLegend = True
          If SynchWindowsEnabled = False Then
            RedrawXYandCursorsOfTab(Tab, False, False, False, False, False, True, True)
          End If
        End With
      End With
    Next

    'Update synchlimits & timeaxis limits
    If SynchWindowsEnabled Then
      RedrawSynchActiveXY(False, False, False, False)
    End If

    UpdateActiveGraphMenus()
  End Sub
  Private Sub butLegendCol1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol1.Click
    ' Each legend button from 1 to 8 passes its own column count.
    SetLegendColumns(1)
  End Sub

  Private Sub butLegendCol2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol2.Click
    SetLegendColumns(2)
  End Sub

  Private Sub butLegendCol3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol3.Click
    SetLegendColumns(3)
  End Sub

  Private Sub butLegendCol4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol4.Click
    SetLegendColumns(4)
  End Sub
  Private Sub butLegendCol5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol5.Click
    SetLegendColumns(5)
  End Sub
  Private Sub butLegendCol6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol6.Click
    SetLegendColumns(6)
  End Sub
  Private Sub butLegendCol7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol7.Click
    SetLegendColumns(7)
  End Sub
  Private Sub butLegendCol8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLegendCol8.Click
    SetLegendColumns(8)
  End Sub

'Toolbar Buttons:
  Private Sub butRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRedraw.Click
    ' Toolbar buttons click the matching menu item, so enabling rules and logic stay in the menu
    ' handlers.
    menuViewRedrawGraph.PerformClick()

  End Sub

  Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
    menuFileSaveSession.PerformClick()
  End Sub

  Private Sub butNewWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNewWindow.Click
    menuFileNewWindow.PerformClick()
  End Sub

  Private Sub butCloseWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCloseWindow.Click
    menuFileCloseWindow.PerformClick()
  End Sub

  Private Sub butAddGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddGraph.Click
    menuEditAddGraph.PerformClick()
  End Sub

  Private Sub butDeleteGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteGraph.Click
    menuEditDeleteGraph.PerformClick()
  End Sub

  Private Sub butPrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintGraph.Click
    menuFilePrintGraph.PerformClick()
  End Sub

  Private Sub butCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopyToClipboard.Click
    menuEditCopyBMPToClipboard.PerformClick()
  End Sub

  Private Sub butPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrevious.Click
    menuViewPrevious.PerformClick()
  End Sub

  Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
    menuViewNext.PerformClick()
  End Sub

  Private Sub butAutoscale_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAutoscale.ButtonClick
    ' Clicking the main part of the autoscale split button does the same as its XY entry, which is
    ' autoscaling both axes.
    menuViewAutoscale.PerformClick()
  End Sub

  Private Sub butAutoscaleXY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAutoscaleXY.Click
    menuViewAutoscale.PerformClick()
  End Sub
  Private Sub butAutoscaleX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAutoscaleX.Click
    menuViewAutoscaleX.PerformClick()
  End Sub
  Private Sub butAutoscaleY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAutoscaleY.Click
    menuViewAutoscaleY.PerformClick()
  End Sub
  Private Sub butFirst2Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFirst2Columns.Click
    menuGraphLoadCurve.PerformClick()
  End Sub

  Private Sub LoadCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    menuGraphLoadCurve.PerformClick()
  End Sub

  Private Sub ButMultiColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButMultiColumns.Click
    menuGraphLoadMultiple.PerformClick()
  End Sub

  Private Sub butSaveGraphBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveGraphBitmap.Click
    ' When the plain save item is enabled it is used; otherwise Save As is clicked instead, so the
    ' button always starts one of the two.
    If menuFileSaveGraphBitmap.Enabled Then
      menuFileSaveGraphBitmap.PerformClick()
    Else
      menuFileSaveGraphBitmapAs.PerformClick()
    End If
  End Sub

  Private Sub lblBitmapsize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBitmapsize.Click
    ' Clicking the bitmap-size label in the toolbar opens the bitmap size command.
    menuEditBitmapSize.PerformClick()
  End Sub
  Private Sub butZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butZoomIn.Click
    menuViewZoomIn.PerformClick()
  End Sub
End Class
