''' <summary>
''' MDI child window holding a tab control of plots; it keeps the plots redrawn to match its size
''' and passes most state changes on to the Main form's menus, labels and cursors. A resizing flag
''' set at ResizeBegin and cleared at ResizeEnd lets SizeChanged skip redraws during a drag unless
''' live redraw is enabled. In freeze mode, CalculateFreezeValues stores the window's bounds as
''' fractions of the MDI area, and ApplyFreezeValues maps those stored fractions back to pixels, so
''' it depends on the calculation running first. Closing, tab switches and file drops also refresh
''' the property dialogs when they are visible.
''' </summary>
Public Class Child
    Public tabcounter As Integer = 1
    Public Xcenter, Ycenter As Integer
    Public column, row As Integer
    ''' <summary>
    ''' Set only when live redraw is off; while it is true, SizeChanged returns early and leaves the
    ''' redraw to ResizeEnd.
    ''' </summary>
    Public resizing As Boolean = False
    ''' <summary>
    ''' The two previous window states, shifted together in SizeChanged only when a redraw runs, let
    ''' it detect the size event that follows a switch into the maximized state.
    ''' </summary>
    Private LastWindowState, WindowStateBeforeLast As FormWindowState
    ''' <summary>
    ''' Window position and size as fractions of the MDI area, written by CalculateFreezeValues and
    ''' read by ApplyFreezeValues.
    ''' </summary>
    Public freezeX, freezeY, freezeW, freezeH As Double

    Friend Sub CalculateFreezeValues()
        ' A minimized window reports its minimized bounds, so it is restored first to measure the
        ' normal ones.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

        Dim freeze_x, freeze_y As Double
        Dim freeze_w, freeze_h As Double

        ' E.g. an X of 200 in an 800-pixel-wide area stores 0.25, which ApplyFreezeValues turns
        ' into 250 if the area grows to 1000.
        freeze_x = Me.Location.X / Main.mdiAreaWidth
        freeze_y = Me.Location.Y / Main.mdiAreaHeight
        freeze_w = Me.Width / Main.mdiAreaWidth
        freeze_h = Me.Height / Main.mdiAreaHeight

        freezeX = freeze_x
        freezeY = freeze_y
        freezeW = freeze_w
        freezeH = freeze_h
    End Sub

    Friend Sub ApplyFreezeValues()
        Dim x, y As Double
        Dim w, h As Double

        x = freezeX * Main.mdiAreaWidth
        y = freezeY * Main.mdiAreaHeight
        w = freezeW * Main.mdiAreaWidth
        h = freezeH * Main.mdiAreaHeight

        x = Math.Round(x)
        y = Math.Round(y)
        w = Math.Round(w)
        h = Math.Round(h)

        ' Rounding comes before clipping, and width and height are cut so the window ends at the
        ' area's right and bottom edges; e.g. freezeX 0.5 and freezeW 0.6 in a 1000-pixel area
        ' give x 500 and w 600, clipped to 500.
        w = Math.Min(w, Main.mdiAreaWidth - x)
        h = Math.Min(h, Main.mdiAreaHeight - y)

        Me.Location = New Point(x, y)
        Me.Width = w
        Me.Height = h

    End Sub

    ''' <summary>
    ''' Runs on Disposed rather than FormClosing, so a cancelled close never reaches it; it clears
    ''' freeze mode and refreshes menus, cursors and any visible property dialog.
    ''' </summary>
    Private Sub Child_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        GC.Collect()
        Main.menuWindowFreeze.Checked = False
        Main.UpdateActiveWindowMenus()
        Main.UpdateActiveGraphMenus()
        Main.UpdateCursors(Main.ActiveTab)
        ' Errors raised while refreshing the property dialogs are caught and ignored, so disposing
        ' the window does not throw from here.
        Try
            If GraphProp.Visible Then GraphProp.get_all_graphdata(True, True)
            If CursorProp.Visible Then CursorProp.getValuesFromGraph()
        Catch ex As Exception
            'Making sure, that the playstack does not cause crashing
        End Try
    End Sub

    Friend Sub Child_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.Visible Then Exit Sub

        ' No prompt is shown for hidden windows, when the confirm option is off, or when the MDI
        ' parent itself is closing; otherwise choosing Cancel in the dialog keeps the window open.
        If Not Options.ckbAskBeforeCloseWindow.Checked Or e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        Dim title As String
        title = Me.Text
        If MessageBox.Show("Do you really want to close """ & title & """?", "Close Project", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub LocationChanged_UpdateBitmapSizeLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Main.UpdateWindowSizePosLabel()
    End Sub

    Private Sub TabControl1_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles TabControl1.ControlAdded

    End Sub

    Private Sub TabControl1_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles TabControl1.ControlRemoved

    End Sub

    Friend Sub AdjustTabControl(Optional ByVal force As Boolean = False)

        ' Does nothing unless the hide-single-tab option is on or force is passed; with force and
        ' the option off, the else branch restores normal headers.
        If Not (Options.ckbHideSingleTab.Checked Or force) Then Exit Sub

        Dim tc As Integer
        tc = Me.TabControl1.TabCount

        If tc = 1 And Options.ckbHideSingleTab.Checked Then
            ' Fixed size mode is needed for ItemSize to take effect; a height of 1 pixel hides the
            ' header of a lone tab, and 18 restores it.
            Me.TabControl1.SizeMode = TabSizeMode.Fixed
            Me.TabControl1.ItemSize = New Size(0, 1)
        Else
            Me.TabControl1.SizeMode = TabSizeMode.Normal
            Me.TabControl1.ItemSize = New Size(0, 18)
        End If

        ' The header height changes the plot area, so the window's plots and cursors are redrawn
        ' afterwards.
        Main.RedrawXYandCursorsOfWindow(Me, False, False, False, False, False, True)

        Main.UpdateCursors(Main.ActiveTab)
        Main.UpdateBitmapSizeLabel()
    End Sub

    Private Sub TabControl1_IndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        GC.Collect()
        Dim oldxy As XYPLOT = Main.activeXYplot(Me)
        Dim oldpicturebox As PictureBox = Main.ActiveXYplotPictureboxOfWindow(Me)

        ' Nothing else runs when the newly selected tab has no plot or picture box.
        If oldxy Is Nothing Then Exit Sub
        If oldpicturebox Is Nothing Then Exit Sub

        Main.UpdateActiveGraphMenus()
        Main.UpdatePrevNextMarkerButtons()

        Main.UpdateCursors(Main.ActiveTab)

        If CursorProp.Visible Then
            CursorProp.getValuesFromGraph()
        End If

        ' Redraws only when the option is on and the new tab's bitmap pixel count differs from its
        ' picture box size.
        If Options.ckbRedrawSizeChange.Checked And ((Not (Main.activeXYplot(Me).XpixCount = Main.ActiveXYplotPictureboxOfWindow(Me).Width)) Or (Not (Main.activeXYplot(Me).YpixCount = Main.ActiveXYplotPictureboxOfWindow(Me).Height))) Then
            Main.RedrawXYandCursorsOfWindow(Me, False, False, False, False, False, True)
            Main.UpdateCursors(Main.ActiveTab)
        End If


        ' SynchTabs is cleared during the loop so that setting SelectedIndex on each child, which
        ' raises this handler there, does not start the loop again; the loop covers this window
        ' too.
        If Main.SynchTabs = True Then
            Main.SynchTabs = False

            Dim i As Integer
            Dim sw_index As Integer = TabControl1.SelectedIndex
            For i = 0 To Main.MdiChildren.Length - 1

                DirectCast(Main.MdiChildren(i), Child).TabControl1.SelectedIndex = sw_index
                Main.MdiChildren(i).Refresh()
            Next
            Main.SynchTabs = True
        End If

        If GraphProp.Visible Then GraphProp.get_all_graphdata(True, True)


        Main.UpdateCursors()

    End Sub

    Private Sub Child_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
        ' With live redraw on, resizing stays False, so SizeChanged redraws at every step of the
        ' drag.
        If options.ckbRedrawWhileResize.Checked Then Exit Sub
        resizing = True
    End Sub

    Private Sub Child_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        resizing = False

        ' In freeze mode a manual resize is undone: the stored fractions are reapplied and no
        ' redraw happens here.
        If Main.menuWindowFreeze.Checked Then
            ApplyFreezeValues()
            Exit Sub
        End If

        ' After a drag, redraw only if the active plot's bitmap no longer matches its picture box;
        ' synchronized windows are redrawn together, and the no-size-change-extension option is
        ' passed as the matching flag.
        If options.ckbRedrawSizeChange.Checked AndAlso Main.activeXYplot(Me) IsNot Nothing Then
            If ((Not (Main.activeXYplot(Me).XpixCount = Main.ActiveXYplotPictureboxOfWindow(Me).Width)) Or (Not (Main.activeXYplot(Me).YpixCount = Main.ActiveXYplotPictureboxOfWindow(Me).Height))) Then
                If Not Main.SynchWindowsEnabled Then
                    If options.ckbNoSizeChangeExtension.Checked Then
                        Main.RedrawXYandCursorsOfWindow(Me, False, False, False, False, True, True)
                    Else
                        Main.RedrawXYandCursorsOfWindow(Me, False, False, False, False, False, True)
                    End If
                Else
                    If options.ckbNoSizeChangeExtension.Checked Then
                        Main.RedrawSynchActiveXY(False, False, False, True)
                    Else
                        Main.RedrawSynchActiveXY(False, False, False, False)
                    End If
                End If
            End If
        End If

        Main.UpdateCursors(Main.ActiveTab)

        If (CursorProp.Visible = True) Then
            If Not Main.activeXYplot Is Nothing Then
                ' After a resize, cursor values in the property dialog are refreshed only for
                ' digital graphs.
                If Main.activeXYplot.gType = graphtype.digital Then
                    CursorProp.getValuesFromGraph()
                End If
            End If
        End If
    End Sub

    Private Sub Child_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Main.UpdateBitmapSizeLabel()
        Main.UpdateActiveWindowMenus()
        Main.UpdateWindowSizePosLabel()

        If resizing Then Exit Sub 'This is important, to make resize thread save
        ' In freeze mode, only a change of window state, such as maximize or restore, reapplies
        ' frozen bounds to all children; a plain size change does not.
        If Main.menuWindowFreeze.Checked Then
            If LastWindowState = WindowState Then
            Else
                Main.ApplyFreezeSettingsToChilds()
            End If
        End If

        Dim wc As Boolean = False

        ' wc records that the active plot's bitmap size differs from its picture box size.
        If Not Main.activeXYplot(Me) Is Nothing And Not Main.XYplotPictureboxOfTab(Main.ActiveTab(Me)) Is Nothing Then
            Dim xp, yp, pw, ph As Integer
            xp = Main.activeXYplot(Me).XpixCount
            yp = Main.activeXYplot(Me).YpixCount
            pw = Main.XYplotPictureboxOfTab(Main.ActiveTab(Me)).Width
            ph = Main.XYplotPictureboxOfTab(Main.ActiveTab(Me)).Height

            If ((Not (xp = pw)) Or (Not (yp = ph))) Then
                wc = True
            End If

        End If

        Dim changed_size As Boolean
        ' A redraw is wanted when the window is not maximized or its state changed; the next line
        ' adds the following event after maximizing. E.g. Normal to Maximized redraws and records
        ' Last as Maximized and Before as Normal; the next maximized event redraws once more if wc
        ' is set, after which Before is Maximized as well.
        changed_size = WindowState <> FormWindowState.Maximized Or Not (LastWindowState = WindowState)
        changed_size = changed_size Or ((wc = True) And (WindowState = FormWindowState.Maximized And LastWindowState = FormWindowState.Maximized And Not (WindowStateBeforeLast = FormWindowState.Maximized)))
        ' If neither redraw option is set, nothing is redrawn and the state history is left as it
        ' is.
        changed_size = changed_size And (Options.ckbRedrawSizeChange.Checked Or Options.ckbRedrawWhileResize.Checked)

        If changed_size Then

            Dim no_size_change_extension As Boolean
            no_size_change_extension = Options.ckbNoSizeChangeExtension.Checked

            If Main.SynchWindowsEnabled Then
                Main.RedrawSynchActiveXY(False, False, False, no_size_change_extension)
            Else
                Main.RedrawXYandCursorsOfWindow(Me, False, False, False, False, no_size_change_extension, True)
            End If

            ' States are shifted only when a redraw ran, so the history reflects only events that
            ' redrew.
            WindowStateBeforeLast = LastWindowState
            LastWindowState = WindowState
        End If
    End Sub

    Private Sub Child_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Connect to the call event.  That is, define what 
        ' happens when somebody calls this sub.
        ' In this case we want to add a new graph, when something is dragged into the MDI Child window

        Main.addGraph(Me)

        ' A new graph is added before the data is checked, so dropped text, which DragEnter also
        ' accepts, adds a graph but loads nothing; each dropped file loads either all its columns
        ' or a single curve, depending on the option.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then

            'We need to treat the data as an array of files - so we need to use an array of type string 
            Dim Filez() As String

            'Get the data from the clipboard, specifying the type to be FileDrop
            Filez = e.Data.GetData(DataFormats.FileDrop)

            'Now we've got the file name/s we can parse on to our procedure 
            For Each sFile As String In Filez
                If options.ckbDandDallColumns.Checked Then
                    main.LoadAllColumns(sFile)
                Else
                    main.LoadCurve(sFile)
                End If
            Next
        End If

        ' The property dialog is refreshed once, after all files have loaded.
        If GraphProp.Visible Then GraphProp.get_all_graphdata(False, True)
    End Sub

    Private Sub Child_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        'We're going to check first to see if the data is one of the standard formats.  
        'If it is we're going to set the Drag and Drop effect to be allowed.  

        If e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub

    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

    End Sub

    Private Sub Child_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' If the icon file is missing or unreadable, the exception is swallowed and the
            ' default icon stays.
            Me.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot.ico")
        Catch ex As Exception
        End Try
        ' Seeds the state history so that the first SizeChanged compares against the initial
        ' state.
        LastWindowState = WindowState
    End Sub

End Class
