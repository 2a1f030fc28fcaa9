' Keeps the main MDI form's graph windows up to date with data files on disk, window sizes and
' mouse input. When the form regains focus, each curve's data file is compared by write time and
' reloaded. Changed tabs are redrawn at once, or, when windows are synchronized, redrawn together
' once at the end. The resize handlers switch the two redraw-on-resize options off while they do
' their own redraw, put them back afterwards, and keep m_LastWindowState so a change of window
' state can be told apart from a plain drag. Load fills in option defaults, prepares a per-user
' data folder, runs the ini script and then opens command-line files or a first window. The wheel
' and mouse-up handlers act on the graph recorded by SetHoverValues, to centre, pan, step back or
' zoom it.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "WindowControl"
    ''' <summary>
    ''' Coming back to the program (e.g. after editing a data file elsewhere) reloads changed data
    ''' files when Session > Auto Reload Data is on.
    ''' </summary>
    Private Sub Main_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated is raised on every return to the form, so the data files are checked each time
        ' the user comes back.
        ActiveFileModified()
    End Sub

    ''' <summary>
    ''' A curve is reloaded whenever its file's write time differs from the time stored on the
    ''' curve, whether the file is newer or older. A load that fails asks whether to remove the
    ''' curve. Redrawing is done per tab when windows are not synchronized, and once at the end when
    ''' they are.
    ''' </summary>
    Private Sub ActiveFileModified()
        ' With no active graph the method returns before checking any window.
        If activeXYplot() Is Nothing Then Exit Sub
        If Not menuSessionAutoReloadChangedData.Checked Then Exit Sub

        ' The checkbox is read once, so every tab redrawn in this pass uses the same autoscale
        ' choice for each autoscale argument.
        Dim ckbAutoScaleAutoReloadCurves As Boolean = Options.ckbAutoScaleAutoReloadCurves.Checked
        Dim anyFileReloaded As Boolean = False

        'check all curves of all windows
        For i1 As Integer = 0 To MdiChildren.Length - 1
            Dim cWin As Child = MdiChildren(i1)
            ' Every tab page is cast to xyPlotTab, so each page of a child window's tab control
            ' must be of that type.
            With TabControl(cWin).TabPages
                For j As Integer = 0 To .Count - 1
                    Dim plotTab As xyPlotTab = CType(.Item(j), xyPlotTab)
                    Dim plot As XYplot = plotTab.xyGraph
                    ' Reset for each tab. It is set by a successful reload and also by removing a
                    ' curve, since both change what the tab must show.
                    Dim filereloaded As Boolean = False
                    Dim k As Integer = 0
                    ' A Do loop is used instead of For because DelCurve shortens CurveList. After
                    ' a removal k is not advanced, and Count is read again on each pass.
                    Do While k < plot.CurveList.Count
                        Dim cCurve As curve = plot.CurveList.Item(k)
                        ' A curve without a data file has nothing to reload.
                        If cCurve.datafile = "" Then
                            k += 1
                            Continue Do
                        End If
                        ' FileInfo does not throw for a missing file. Its LastWriteTime then is a
                        ' fixed placeholder time, so a deleted file usually differs from the
                        ' stored time and is passed on to LoadCurveFromFile.
                        Dim fi As New System.IO.FileInfo(cCurve.datafile)
                        Dim newdate As DateTime = fi.LastWriteTime
                        If newdate <> cCurve.LastWriteTime Then
                            'datafile of the curve changed on disk, reload the data from file
                            cCurve.LastWriteTime = newdate
                            Dim errorLine As Integer
                            Dim errormsg As String
                            ' The file is reloaded into the same curve, with the x and y columns
                            ' the curve already uses. On failure errorLine tells the two cases
                            ' apart: -1 when the file could not be opened, otherwise the number of
                            ' the corrupt line.
                            If Not LoadCurveFromFile(cCurve.datafile, cCurve, errorLine, cCurve.xcolumn, cCurve.ycolumn) Then
                                If errorLine = -1 Then
                                    errormsg = "Unable to open file" & Quote & cCurve.datafile & Quote & "!"
                                Else
                                    errormsg = "Line " & errorLine.ToString & _
                                        " corrupt in file " & Quote & cCurve.datafile & Quote & "!"
                                End If
                                ' The error text becomes the dialog caption and the removal
                                ' question becomes the message. Answering No keeps the curve with
                                ' whatever data it held before.
                                Dim Antw As DialogResult = _
                                    MessageBox.Show("Remove Curve " & Quote & cCurve.title & Quote & " from Graph?", _
                                    errormsg, _
                                    MessageBoxButtons.YesNo)

                                If Antw = DialogResult.Yes Then
                                    'User wants to delete curve
                                    plot.DelCurve(k)
                                    ' The tab is redrawn as for a reloaded curve.
                                    filereloaded = True
                                    'update Graph Property dialog values
                                    If GraphProp.Visible Then
                                        GraphProp.get_all_graphdata(False, True)
                                    End If
                                    ' The next curve has moved to index k.
                                    Continue Do
                                End If
                            Else
                                filereloaded = True
                            End If
                        End If
                        k += 1
                    Loop

                    ' When windows are not synchronized, each changed tab is redrawn right away
                    ' with its own cursors. When they are synchronized, only anyFileReloaded is
                    ' set, so the redraw happens once after all windows have been checked.
                    If filereloaded And Not SynchWindowsEnabled Then
                        'a curve data file was changed on disk and reloaded, synchronization is disabled
                        RedrawXYandCursorsOfTab(plotTab, ckbAutoScaleAutoReloadCurves, ckbAutoScaleAutoReloadCurves, False, _
                            ckbAutoScaleAutoReloadCurves, False, True, True)
                        UpdatePrevNextMarkerButtons()
                    ElseIf filereloaded Then
                        anyFileReloaded = True
                    End If
                Next
            End With
        Next

        ' One synchronized redraw after the loop replaces a redraw for each changed tab.
        If anyFileReloaded And SynchWindowsEnabled Then
            'update all windows
            RedrawSynchActiveXY(ckbAutoScaleAutoReloadCurves, False, ckbAutoScaleAutoReloadCurves, False)
            UpdatePrevNextMarkerButtons()
        End If

    End Sub

    ''' <summary>
    ''' Every drop-down item is unchecked first. Then the preset whose settings exactly match the
    ''' active tab's two cursors is checked. If no preset matches, nothing stays checked. The
    ''' presets differ in at least one flag (Cursor2 visible, slope shown, or dY/dX versus frequency
    ''' on Cursor2), so at most one test can succeed.
    ''' </summary>
    Private Sub AcCursor_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butToggleCursors.DropDownOpening
        Dim item As ToolStripMenuItem
        ' Each drop-down item is read as a ToolStripMenuItem, so the drop-down may hold only items
        ' of that type.
        For Each item In butToggleCursors.DropDownItems
            item.Checked = False
        Next

        ' With no active tab the menu opens with nothing checked.
        If ActiveTab() Is Nothing Then Exit Sub
        With ActiveTab()
            If Not .Cursor1.visible And Not .Cursor2.visible Then
                'Set the active menu.
                butCursorsOff.Checked = True
                Exit Sub
            End If

            ' Absolute: only Cursor1 is shown, it does not use the relative status bar, and its
            ' label shows X and Y and nothing else.
            If .Cursor1.visible And Not .Cursor1.relativeStatusBar And _
                .Cursor1.showlabel And _
                Not .Cursor2.visible And _
                .Cursor1.showXinLabel And _
                .Cursor1.showYinLabel And _
                Not .Cursor1.showDXinLabel And _
                Not .Cursor1.showDYinLabel And _
                Not .Cursor1.showDYDXinLabel And _
                Not .Cursor1.showSlopeInLabel And _
                Not .Cursor1.showFrequencyInLabel Then
                'Set the active menu.
                butCursorsAbsolute.Checked = True
                Exit Sub
            End If

            ' Slope: the same as Absolute except that Cursor1's label also shows the slope.
            If .Cursor1.visible And Not .Cursor1.relativeStatusBar And _
                .Cursor1.showlabel And _
                Not .Cursor2.visible And _
                .Cursor1.showXinLabel And _
                .Cursor1.showYinLabel And _
                Not .Cursor1.showDXinLabel And _
                Not .Cursor1.showDYinLabel And _
                Not .Cursor1.showDYDXinLabel And _
                .Cursor1.showSlopeInLabel And _
                Not .Cursor1.showFrequencyInLabel Then
                'Set the active menu.
                butCursorsSlope.Checked = True
                Exit Sub
            End If

            ' Dual: Cursor1 as in Absolute, and Cursor2 visible with a label showing only X and Y.
            ' Cursor2's relativeStatusBar is not tested.
            If .Cursor1.visible And Not .Cursor1.relativeStatusBar And _
                .Cursor1.showlabel And .Cursor2.visible And _
                .Cursor1.showXinLabel And _
                .Cursor1.showYinLabel And _
                Not .Cursor1.showDXinLabel And _
                Not .Cursor1.showDYinLabel And _
                Not .Cursor1.showDYDXinLabel And _
                Not .Cursor1.showSlopeInLabel And _
                Not .Cursor1.showFrequencyInLabel And _
                .Cursor2.showlabel And _
                .Cursor2.showXinLabel And _
                .Cursor2.showYinLabel And _
                Not .Cursor2.showDXinLabel And _
                Not .Cursor2.showDYinLabel And _
                Not .Cursor2.showDYDXinLabel And _
                Not .Cursor2.showSlopeInLabel And _
                Not .Cursor2.showFrequencyInLabel Then

                'Set the active menu.
                butCursorsDual.Checked = True
                Exit Sub
            End If

            ' Delta: Cursor2's label shows dX, dY and dY/dX instead of X and Y.
            If .Cursor1.visible And Not .Cursor1.relativeStatusBar And _
                .Cursor1.showlabel And .Cursor2.visible And _
                .Cursor1.showXinLabel And _
                .Cursor1.showYinLabel And _
                Not .Cursor1.showDXinLabel And _
                Not .Cursor1.showDYinLabel And _
                Not .Cursor1.showDYDXinLabel And _
                Not .Cursor1.showSlopeInLabel And _
                Not .Cursor1.showFrequencyInLabel And _
                .Cursor2.showlabel And _
                Not .Cursor2.showXinLabel And _
                Not .Cursor2.showYinLabel And _
                .Cursor2.showDXinLabel And _
                .Cursor2.showDYinLabel And _
                .Cursor2.showDYDXinLabel And _
                Not .Cursor2.showSlopeInLabel And _
                Not .Cursor2.showFrequencyInLabel Then

                'Set the active menu.
                butCursorsDelta.Checked = True
                Exit Sub
            End If

            ' Frequency: like Delta, but Cursor2's label shows the frequency in place of dY/dX.
            If .Cursor1.visible And Not .Cursor1.relativeStatusBar And _
                .Cursor1.showlabel And .Cursor2.visible And _
                .Cursor1.showXinLabel And _
                .Cursor1.showYinLabel And _
                Not .Cursor1.showDXinLabel And _
                Not .Cursor1.showDYinLabel And _
                Not .Cursor1.showDYDXinLabel And _
                Not .Cursor1.showSlopeInLabel And _
                Not .Cursor1.showFrequencyInLabel And _
                .Cursor2.showlabel And _
                Not .Cursor2.showXinLabel And _
                Not .Cursor2.showYinLabel And _
                .Cursor2.showDXinLabel And _
                .Cursor2.showDYinLabel And _
                Not .Cursor2.showDYDXinLabel And _
                Not .Cursor2.showSlopeInLabel And _
                .Cursor2.showFrequencyInLabel Then

                'Set the active menu.
                butCursorsFrequency.Checked = True
                Exit Sub
            End If

        End With
    End Sub


#End Region


#Region "Events"


    ''' <summary>
    ''' Runs for each item added to MenuStrip1. Once the strip holds at least 8 items, an added item
    ''' with empty Text is hidden; it is not removed. Items added while the count is below 8 stay
    ''' visible.
    ''' </summary>
    Private Sub RemoveUnusedSeparatorsFromMainMenuStrip(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs) Handles MenuStrip1.ItemAdded

        If MenuStrip1.Items.Count < 8 Then Exit Sub

        If e.Item.Text = "" Then
            e.Item.Visible = False
        End If
    End Sub

    Private Sub Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        WindowResizeEnd()
    End Sub

    ''' <summary>
    ''' Runs when a resize drag ends. With Freeze checked, freeze settings are applied to the
    ''' children, and all graphs are redrawn only if redraw-on-size-change is on and the active
    ''' bitmap no longer matches its picture box. Without Freeze, only the active window is redrawn,
    ''' and only when it is maximized.
    ''' </summary>
    Private Sub WindowResizeEnd()

        If ActiveWindow() Is Nothing Then Exit Sub

        Dim redrawWhileResize As Boolean = Options.ckbRedrawWhileResize.Checked
        Dim redrawSizeChange As Boolean = Options.ckbRedrawSizeChange.Checked

        'Temporarly disable the resize options (redraw size change),
        'as the update is done by this one.
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False
        If menuWindowFreeze.Checked Then
            ApplyFreezeSettingsToChilds()
            If redrawSizeChange Then
                ' The graph's pixel counts are compared with the picture box's current size. For
                ' example, a plot of 800x600 in an 800x600 box needs no redraw, while an 800x600
                ' plot in a 1000x600 box does.
                If activeXYplot.XpixCount <> ActiveXYplotPicturebox.Width Or _
                    activeXYplot.YpixCount <> ActiveXYplotPicturebox.Height Then

                    If SynchWindowsEnabled Then
                        RedrawSynchActiveXY(False, False, False, False)

                    Else
                        RedrawAllGraphs()
                    End If
                End If
            End If

        Else
            ' A maximized MDI child follows the size of the main form, so only in that case can
            ' the active graph's area have changed.
            If redrawSizeChange And ActiveWindow.WindowState = FormWindowState.Maximized Then
                If activeXYplot.XpixCount <> ActiveXYplotPicturebox.Width Or _
                    activeXYplot.YpixCount <> ActiveXYplotPicturebox.Height Then

                    RedrawXYandCursorsOfWindow(ActiveWindow, False, False, False, False, True, True)
                    UpdateCursors(ActiveTab)
                End If

            End If

            ' The cursor dialog is refreshed after a resize only for digital graphs.
            If CursorProp.Visible Then
                If Not activeXYplot() Is Nothing Then
                    If activeXYplot.gType = graphtype.digital Then
                        CursorProp.getValuesFromGraph()
                    End If
                End If
            End If
        End If

        'Restore original resize values.
        Options.ckbRedrawWhileResize.Checked = redrawWhileResize
        Options.ckbRedrawSizeChange.Checked = redrawSizeChange

    End Sub

    ''' <summary>
    ''' Resize is raised many times during a drag and also on maximize, restore and minimize.
    ''' SetMdiFrameSizes runs first, so the frame sizes are kept current even when no child window
    ''' is open.
    ''' </summary>
    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'WindowResizeSingle
        SetMdiFrameSizes()

        If ActiveWindow() Is Nothing Then Exit Sub

        Dim redrawWhileResize As Boolean = Options.ckbRedrawWhileResize.Checked
        Dim redrawSizeChange As Boolean = Options.ckbRedrawSizeChange.Checked
        'Temporarly disable the resize options (redraw during size change),
        'as the update is done when the window has achieved its final size.
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False

        If menuWindowFreeze.Checked Then

            ' With Freeze checked, graphs are redrawn during the drag only if redraw-while-resize
            ' is on. Otherwise they are redrawn only when the main window's state has changed
            ' since the last Resize.
            If redrawWhileResize Or _
                Not m_LastWindowState = WindowState Then

                ApplyFreezeSettingsToChilds()
                If SynchWindowsEnabled Then
                    RedrawSynchActiveXY(False, False, False, False)

                Else
                    RedrawAllGraphs()
                End If
            End If
        Else

            ' And binds tighter than Or, so there are two cases: redraw-while-resize is on and the
            ' active child is maximized, or redraw-on-size-change is on and the main window state
            ' changed. For example, maximizing the form with only redraw-on-size-change on
            ' satisfies the second case.
            If redrawWhileResize And ActiveWindow.WindowState = FormWindowState.Maximized Or _
                redrawSizeChange And Not m_LastWindowState = WindowState Then

                'screen.windowstate is also changed with minimizing the parent window,
                'so respond only on maximizing or changing to normal from maximized
                RedrawXYandCursorsOfWindow(ActiveWindow, False, False, False, False, True, True)
                UpdateCursors(ActiveTab)

            End If
        End If


        'Restore original resize values.
        Options.ckbRedrawWhileResize.Checked = redrawWhileResize
        ' m_LastWindowState is updated after the comparisons above, so each Resize compares
        ' against the state seen by the previous one.
        Options.ckbRedrawSizeChange.Checked = redrawSizeChange

        'remember the window state for the next resize
        m_LastWindowState = WindowState
    End Sub


    ''' <summary>
    ''' Asks for confirmation if the option is set, then closes the child windows one at a time.
    ''' Exit is cancelled as soon as a child stays open.
    ''' </summary>
    Private Sub MainClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Options.ckbAskBeforeExitProgram.Checked Then
            ' Choosing Cancel sets e.Cancel and returns before any window is touched.
            If MessageBox.Show("Do you really want to exit the application?", "Exit application", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Options.ckbRedrawSizeChange.Checked = False
        Options.ckbRedrawWhileResize.Checked = False


        'Unload all windows.
        Do While MdiChildren.Length > 0
            ' Index 0 is closed each pass while the array is read anew, so the loop ends once
            ' every child has left MdiChildren. A window that refuses to close stops the exit.
            Dim firstChild As Form = MdiChildren(0)
            ' Close on a child can be refused by that child, which leaves it at index 0. The check
            ' below then cancels the exit instead of looping forever.
            firstChild.Close()
            If MdiChildren.Length > 0 AndAlso MdiChildren(0) Is firstChild Then
                e.Cancel = True
                Exit Sub
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Order matters. Option defaults and menu states are set first. Then the data folder and the
    ''' ini script are prepared, and the script runs after the defaults. After that, command-line
    ''' files or an initial window are opened, icons are assigned, and finally the window state and
    ''' frame sizes are recorded for the resize handlers.
    ''' </summary>
    Private Sub MainLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' designMinimumSize keeps the designer's minimum size as the floor of the frozen minimum size.
        designMinimumSize = MinimumSize

        'initialize parsing variables for usage
        parseformat.NumberDecimalSeparator = "."
        ' Numbers parsed with parseformat use a point for decimals and a comma for grouping,
        ' whatever the system's regional settings are.
        parseformat.NumberGroupSeparator = ","

        '----- OPTION controls Initialization --------

        'Assign the colors to the menus.
        initColors()
        ' Every default here is assigned before the ini script runs.
        Options.txtDefaultDataExt.Text = "txt"

        'select "large" zoom and pan factors
        Options.cmbPanFactor.SelectedIndex = 3
        Options.cmbZoomFactor.SelectedIndex = 3

        'legend options
        Options.cmbLegendPosition.SelectedIndex = 0
        Options.cmbHeadFontSize.SelectedIndex = 2
        Options.cmbLegendFontSize.SelectedIndex = 2

        'General Axis options
        Options.cmbLabelFontSize.SelectedIndex = 2
        Options.cmbGridFontSize.SelectedIndex = 2
        Options.cmbAreaExtension.SelectedIndex = 1

        'curve options
        Options.cmbConnect.SelectedIndex = 1
        Options.cmbClip.SelectedIndex = 0
        Options.cmbLineWidth.SelectedIndex = 0
        Options.cmbMarkSize.SelectedIndex = 0
        Options.cmbMarkType.SelectedIndex = 0
        Options.cmbMarkFreq.SelectedIndex = 0
        Options.nudLegendColumns.Value = 1

        'export options
        Options.txtTitle.Text = "Graph_"

        'note format options
        Options.cmbNoteOrientation.SelectedIndex = 0
        Options.cmbNoteFontSize.SelectedIndex = 2

        'cursor format options
        Options.cmbCursorLabelFontSize.SelectedIndex = 2
        Options.cmbCursorLength.SelectedIndex = 1
        Options.cmbCursorWidth.SelectedIndex = 1
        Options.cmbCursorLabelLocation.SelectedIndex = 0

        Options.cmbCursor1Color.SelectedIndex = 0
        Options.cmbCursor2Color.SelectedIndex = 1
        Options.cmbCursorLabelDigits.SelectedIndex = 1

        'Graph Tab 
        Options.cmbGraphType.SelectedIndex = 0
        Options.cmbDigitalDisplayType.SelectedIndex = 0
        Options.txtDigitalThreshold.Text = "0.5"

        'grid options
        Options.cmbMajorGridWidth.SelectedIndex = 0
        Options.cmbMinorGridWidth.SelectedIndex = 0
        Options.cmbUnitWrapper.SelectedIndex = 2
        Options.cmbAutoDecimalPlaces.SelectedIndex = 1

        'general options
        Options.ckbShowMouseCoordinates.Checked = True 'Show Mouse Coords in StatusBar
        Options.ckbShowScriptProgress.Checked = True 'Show script progress
        Options.cmbXYgraphContextMenu.SelectedIndex = 1

        ' Keeps the value VPcurdir has before this method changes it, to be restored for
        ' command-line files.
        Dim oldvpcurdir As String = VPcurdir
        UpdateActiveWindowMenus()
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        ' No graph window is opened until later in this method, so any exception from refreshing
        ' the cursor dialog is ignored.
        Try
            If CursorProp.Visible Then
                CursorProp.getValuesFromGraph()
            End If
        Catch ex As Exception

        End Try

        UpdateBitmapSizeLabel()
        UpdatePrevNextMarkerButtons()
        UpdateWindowSizePosLabel()
        UpdateToolbarVisibility()

        'Synchronize tabs of different windows
        menuSessionSynchronizeTabs.Checked = SynchTabs
        'toolstrip and status strip on by default
        menuSessionShowToolbar.Checked = True
        menuSessionShowStatusbar.Checked = True

        'Default: no axis locked
        menuSessionLockNone.Checked = True
        menuSessionSynchNoneRange.Checked = True

        'execute VaryPlotini.vps
        'Application.StartupPath read-only
        'create directory for changeable ini-files
        ApplicationDataDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ApplicationDataDirectory &= "\VaryPlot"
        Dim di As New System.IO.DirectoryInfo(ApplicationDataDirectory)
        If Not di.Exists Then
            Try
                System.IO.Directory.CreateDirectory(ApplicationDataDirectory)
            Catch ex As Exception
                MsgBox("Unable to create directory " & Quote & ApplicationDataDirectory & Quote & ", exiting!")
                Application.Exit()
            End Try
        End If
        VPcurdir = ApplicationDataDirectory


        ' The template is copied only when no ini file exists, so an edited ini file is kept from
        ' one start to the next.
        If Not System.IO.File.Exists(ApplicationDataDirectory & "\VaryPlotini.vps") Then
            Try
                System.IO.File.Copy(Application.StartupPath & "\Templates\VaryPlotini.vps", ApplicationDataDirectory & "\VaryPlotini.vps")
            Catch ex As Exception
                MsgBox("Unable to create ini file, exiting!")
                Application.Exit()
            End Try
        End If
        ' The flag is cleared before the script runs so that afterwards it shows whether the
        ' script changed the directory. If it did not, VPcurdir falls back to the startup folder.
        CurrentDirChangedInScript = False
        Script.LoadScriptFromFile("VaryPlotini.vps", False, False, False)
        If Not CurrentDirChangedInScript Then
            VPcurdir = Application.StartupPath
        End If

        'Check for commandline arguments for loading file from windows explorer
        SessionFilename = ""

        ' GetCommandLineArgs puts the program path at index 0, so file names start at index 1.
        Dim sPath() As String = System.Environment.GetCommandLineArgs()
        If sPath.Length > 1 Then
            'load the given files
            'set VPcurdir to former VPcurdir, otherwise file is loaded from the working directory
            VPcurdir = oldvpcurdir
            ' One slot per file: 3 arguments give 2 files and an array of 2.
            Dim filenames(sPath.Length - 2) As String
            ' Argument i1 goes to slot i1 - 1. For example, arguments 1 and 2 fill slots 0 and 1.
            For i1 As Integer = 1 To sPath.Length - 1
                filenames(i1 - 1) = sPath(i1)
            Next
            OpenDropFiles(filenames)
        Else
            'no file is given by comman line, use initial window settings
            If Options.ckbInitialWindow.Checked Then
                ' PerformClick runs the same handler as the New Window menu item.
                menuFileNewWindow.PerformClick()
                If Options.ckbMaximize.Checked Then
                    ActiveWindow.WindowState = FormWindowState.Maximized
                End If
            End If
        End If

        'set icon for all forms
        Try
            ' If the icon file cannot be read, the first New Icon throws and the Catch skips all
            ' the assignments that follow, so every form keeps its previous icon.
            Me.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            AdvancedLoadCurve.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            BmpSize.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            CurveEditor.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            GainOffset.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            GraphProp.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            Help.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            LoadMultiple.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            Normalize.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            Options.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            WindowManager.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            RangeEdit.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            ScriptEditor.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            ScriptErrorDialog.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            ScriptExecutionDialog.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            CursorProp.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            WindowSizePos.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
            Xmatch.Icon = New Icon(Application.StartupPath & "\Templates\VaryPlot32.ico")
        Catch ex As Exception

        End Try
        ' Recording the state here gives the first Resize a value to compare against.
        m_LastWindowState = WindowState
        SetMdiFrameSizes()
    End Sub

    ''' <summary>
    ''' kk and kl are what the main window has around its MDI area: kk the width, kl the height
    ''' without the toolbar and status bar (mdiAreaHeight subtracts those as they are shown).
    ''' </summary>
    Private Sub SetMdiFrameSizes()
        ' Sizes read while minimized do not describe the frame, so the previous kk and kl are
        ' kept.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The MDI area is the MdiClient control among the form's controls.
        For Each c As Control In Controls
            If TypeOf c Is MdiClient Then
                ' Example: a form 1024 by 768 with a 1004 by 680 MDI client, a 25-pixel toolbar
                ' and a 22-pixel status bar gives kk = 20 and kl = 88 - 25 - 22 = 41.
                kk = Width - c.ClientSize.Width
                kl = Height - c.ClientSize.Height
                If menuSessionShowToolbar.Checked Then kl -= ToolStrip1.Height
                If menuSessionShowStatusbar.Checked Then kl -= StatusStrip1.Height
            End If
        Next
    End Sub


    'CHILD GRAPHWINDOW ACTIVATED
    Private Sub enterWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Once for each window activated: Mono raises MdiChildActivate only for activations from
        ' code, and a user's activation is taken from the focus it gives the window's tabs.
        If ActiveWindow() Is enteredWindow Then Exit Sub
        ' The window is stored before the refreshes below, so a repeated activation of the same
        ' window returns at the check above.
        enteredWindow = ActiveWindow()
        UpdateActiveWindowMenus()
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        ' Any exception from refreshing the cursor dialog is ignored, as in MainLoad.
        Try
            If CursorProp.Visible Then
                CursorProp.getValuesFromGraph()
            End If
        Catch ex As Exception

        End Try

        UpdatePrevNextMarkerButtons()

        If GraphProp.Visible Then
            ' The graph property dialog is reloaded with arguments (True, True) here, not the
            ' (False, True) used after a curve is removed.
            GraphProp.get_all_graphdata(True, True)
        End If
    End Sub


    ''' <summary>
    ''' The child window last handled by enterWindow. It starts as Nothing.
    ''' </summary>
    Private enteredWindow As Child

    ''' <summary>
    ''' Not attached with Handles. The sender must be a PictureBox placed directly on an xyPlotTab,
    ''' whose parent is a tab control inside a Child; otherwise a cast throws. The wheel and
    ''' middle-button handlers use the three values stored here.
    ''' </summary>
    Private Sub SetHoverValues(ByVal sender As Object, ByVal e As System.EventArgs)
        'Graph under mouse when mouse wheel is activated to zoom
        HoverXYplot = CType(CType(sender, PictureBox).Parent, xyPlotTab).xyGraph
        HoverTabControl = CType(CType(sender, PictureBox).Parent, xyPlotTab).Parent
        HoverWindow = CType(HoverTabControl.Parent, Child)
    End Sub

    'MOUSE WHEEL in XY PICHTUREBOX 

    ' The wheel message goes to the focused window and reaches the main form; the graph last
    ' entered by the mouse (SetHoverValues) is zoomed.
    Private Sub Main_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        ' Mouse wheel input is ignored while a script runs.
        If ScriptExecution Then Exit Sub

        If activeXYplot() Is Nothing Then Exit Sub

        ' If no graph has been hovered yet, HoverWindow is Nothing and Focus throws. The empty
        ' Catch then makes the wheel do nothing.
        Try
            'activate window over which mouse is standing
            HoverWindow.Focus()

            ' Centring shifts the range by a number of pixels so that the value under the mouse
            ' ends up at the middle of the axis. Example: Xrange 0 to 100 drawn over pixels 0 to
            ' 500 with HoverX = 80 gives X = 400 and offsetX = 250 - 400 = -150. The new range
            ' runs from the value at pixel 150 to the value at pixel 650, that is 30 to 130,
            ' centred on 80.
            If Options.ckbMouseWheelCenters.Checked Then
                'center graph at mouse pointer
                With HoverXYplot
                    'Center graph at mouse pointer
                    Dim X, Y As Integer
                    Dim offsetX As Double
                    Dim Xrg, Yrg As range
                    If Not menuSessionLockX.Checked Then
                        X = .x2pix(HoverX)
                        ' The midpoint uses whole pixel positions, while the shift is applied in
                        ' floating-point pixels, so the range moves by exactly offsetX.
                        offsetX = (.x2pix(.Xrange.min) + .x2pix(.Xrange.max)) / 2.0 - X
                        Xrg.min = .Pix2xFloat(.x2pixFloat(.Xrange.min) - offsetX)
                        Xrg.max = .Pix2xFloat(.x2pixFloat(.Xrange.max) - offsetX)
                        .Xrange = Xrg
                    End If

                    If Not menuSessionLockY.Checked Then
                        Y = .y2pix(HoverY)
                        ' The same shift is applied on the Y axis, reusing offsetX. Each axis is
                        ' skipped while it is locked.
                        offsetX = (.y2pix(.Yrange.min) + .y2pix(.Yrange.max)) / 2.0 - Y
                        Yrg.min = .Pix2yFloat(.y2pixFloat(.Yrange.min) - offsetX)
                        Yrg.max = .Pix2yFloat(.y2pixFloat(.Yrange.max) - offsetX)
                        .Yrange = Yrg
                    End If
                End With
            End If

            ' A negative Delta (wheel turned toward the user) zooms out; any other value zooms in.
            ' The zoom runs after centring, through the same menu handlers as View > Zoom.
            If e.Delta < 0 Then
                menuViewZoomOut.PerformClick()
            Else
                menuViewZoomIn.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub


    'MOUSE CLICK on XY-PICTUREBOX 
    Private Sub XyMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Not attached with Handles. The action depends on m_MouseButton, the button recorded at
        ' the press, not on e.Button.
        If ScriptExecution Then Exit Sub

        Dim P1 As Point = e.Location
        Dim offsetX As Double
        Dim Xrg As range
        Dim Yrg As range
        Dim plot As XYplot = activeXYplot()

        Select Case m_MouseButton
            ' Middle: pans the hovered graph so the released point becomes the centre, using the
            ' same pixel-shift arithmetic as wheel centring but with P1 in place of the hover
            ' value.
            Case MouseButtons.Middle
                With HoverXYplot
                    If Not menuSessionLockX.Checked Then
                        offsetX = (.x2pix(.Xrange.min) + .x2pix(.Xrange.max)) / 2.0 - P1.X
                        Xrg.min = .Pix2xFloat(.x2pixFloat(.Xrange.min) - offsetX)
                        Xrg.max = .Pix2xFloat(.x2pixFloat(.Xrange.max) - offsetX)
                        .Xrange = Xrg
                    End If

                    If Not menuSessionLockY.Checked Then
                        offsetX = (.y2pix(.Yrange.min) + .y2pix(.Yrange.max)) / 2.0 - P1.Y
                        Yrg.min = .Pix2yFloat(.y2pixFloat(.Yrange.min) - offsetX)
                        Yrg.max = .Pix2yFloat(.y2pixFloat(.Yrange.max) - offsetX)
                        .Yrange = Yrg
                    End If
                End With
                If Not HoverWindow Is ActiveWindow() Then
                    HoverWindow.Focus()
                End If
                RedrawSynchActiveXY(False, True, False, Options.ckbNoPanExtension.Checked)

            ' Right: the hovered window is activated first, so LastArea and the redraw apply to
            ' the graph that was clicked.
            Case MouseButtons.Right
                If Not HoverWindow Is ActiveWindow() Then
                    HoverWindow.Activate()
                End If

                activeXYplot.LastArea()
                RedrawSynchActiveXY(False, False, False, False)

            Case MouseButtons.Left
                ' Left: a press that started on a cursor ends as a cursor update. Any other press
                ' is treated as a zoom rectangle from m_MousePoint1 to the release point.
                If ActiveTab.MouseOverCursor Then
                    UpdateCursors()

                Else
                    ' Both sides must be more than 2 pixels. For example, a drag from (100,100) to
                    ' (150,102) has a height of 2, so it does not zoom.
                    If Abs(m_MousePoint1.X - P1.X) > 2 And Abs(m_MousePoint1.Y - P1.Y) > 2 Then
                        'only zoom if zoom square big enough

                        activeXYplot.ZoomPixelArea(m_MousePoint1, P1, Not menuSessionLockX.Checked, Not menuSessionLockY.Checked)

                        ' With Y autoscale locked, the redraw is called with more arguments than
                        ' the plain zoom redraw below.
                        If menuSessionLockYautoscale.Checked Then
                            RedrawSynchActiveXY(False, True, True, False, False, True)

                        Else
                            RedrawSynchActiveXY(False, True, False, False)
                        End If
                    End If
                End If
        End Select

        plot = Nothing

        ' m_MouseButton is reset so a later release is not taken for this button.
        m_MouseButton = MouseButtons.None
        ' The four Xh and Xv picture boxes are hidden on every release, whatever the button.
        ActiveXh1Picturebox.Visible = False
        ActiveXv1Picturebox.Visible = False
        ActiveXh2Picturebox.Visible = False
        ActiveXv2Picturebox.Visible = False
    End Sub


#End Region


End Class
