' Builds and removes graph tabs in MDI child windows, loads curves from data files into the active
' graph, reorders tab pages and redraws graphs into bitmaps. addGraph creates an xyPlotTab whose
' "grpic" picture box hosts the cursor picture boxes and gets the mouse and drag handlers; a file
' dropped on it goes through grpic_DragDrop to LoadCurve or LoadAllColumns. The loaders add curves
' to activeXYplot and then call RedrawSynchActiveXY, which either spreads the active graph's
' ranges to every window through synchRange or redraws one window through
' RedrawXYandCursorsOfWindow and RedrawXYandCursorsOfTab. The bulk font-size and line-width
' changes pick their tabs with GetAllTabsToChange, which reads the Shift and Ctrl keys at the
' moment it is called.
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a new graph tab at index in window1's tab control and makes it the selected tab;
    ''' index must be a valid insert position (0 to TabCount), and the method returns silently when
    ''' the window has no tab control.
    ''' </summary>
    Public Sub addGraph(ByVal window1 As Child, ByVal index As Integer)
        Dim tabcontrol1 As TabControl
        tabcontrol1 = TabControl(window1)
        If tabcontrol1 Is Nothing Then Exit Sub

        Dim newtab As New xyPlotTab
        ' The graph takes the option defaults before ResetAreaMem runs on it.
        setXYplotDefaultsFromOptions(newtab.xyGraph)
        newtab.xyGraph.ResetAreaMem()
        ' The tab title is the title option followed by the window's running counter, e.g. "Graph"
        ' and counter 3 give "Graph3"; the counter is only ever incremented here, so numbers are
        ' not reused after deletions.
        newtab.Text = Options.txtTitle.Text & window1.tabcounter

        '--add a Picturebox and cursors
        Dim newbox As New PictureBox
        ' The handlers below find this box by the name "grpic", so the name and the lookups must
        ' change together.
        newbox.Name = "grpic"
        newbox.Dock = DockStyle.Fill
        ' The graph bitmap is sized from the selected tab's picture box and stretched to fit this
        ' one.
        newbox.SizeMode = PictureBoxSizeMode.StretchImage
        newbox.BackColor = System.Drawing.Color.LightGray
        newbox.Cursor = System.Windows.Forms.Cursors.Cross
        ' Without AllowDrop the DragEnter and DragDrop handlers attached below are never raised.
        newbox.AllowDrop = True
        ' With "As New", each of the names in one Dim gets its own PictureBox instance; these four
        ' start hidden and blue as children of the graph box.
        Dim xh1, xh2 As New PictureBox
        Dim xv1, xv2 As New PictureBox
        xh1.Name = "xh1"
        xv1.Name = "xv1"
        xh2.Name = "xh2"
        xv2.Name = "xv2"
        xh1.Visible = False
        xv1.Visible = False
        xh2.Visible = False
        xv2.Visible = False
        Dim color1 As System.Drawing.Color = Color.Blue
        xh1.BackColor = color1
        xv1.BackColor = color1
        xh2.BackColor = color1
        xv2.BackColor = color1
        newbox.Controls.Add(xh1)
        newbox.Controls.Add(xv1)
        newbox.Controls.Add(xh2)
        newbox.Controls.Add(xv2)
        ' Each cursor's horizontal, vertical and label boxes are made children of the graph box,
        ' so they are drawn over the plot.
        newbox.Controls.Add(newtab.Cursor1.picboxH)
        newbox.Controls.Add(newtab.Cursor1.picboxV)
        newbox.Controls.Add(newtab.Cursor1.picboxL)
        newbox.Controls.Add(newtab.Cursor2.picboxH)
        newbox.Controls.Add(newtab.Cursor2.picboxV)
        newbox.Controls.Add(newtab.Cursor2.picboxL)
        newtab.Controls.Add(newbox)

        TabControl(window1).TabPages.Insert(index, newtab)
        window1.tabcounter += 1
        window1.AdjustTabControl()
        ' The handlers are attached by looking the box up through the tab's Controls collection by
        ' name.
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).MouseDoubleClick, AddressOf XYgraphPicturebox_MouseDoubleClick
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).MouseMove, AddressOf XYgraphPicturebox_MouseMove
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).MouseDown, AddressOf XYgraphPicturebox_MouseDown
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).MouseUp, AddressOf XyMouseUp
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).MouseEnter, AddressOf SetHoverValues
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).DragEnter, AddressOf grpic_DragEnter
        AddHandler DirectCast(newtab.Controls("grpic"), PictureBox).DragDrop, AddressOf grpic_DragDrop

        ' The new tab is selected before the redraw because RedrawXYandCursorsOfWindow draws the
        ' window's active tab; the redraw resets the area memory and does not autoscale.
        TabControl(window1).SelectedTab = newtab
        RedrawXYandCursorsOfWindow(window1, False, False, False, True, False)
        UpdateBitmapSizeLabel()
        UpdateWindowSizePosLabel()
        UpdateActiveGraphMenus()
        ' ActiveTab here is the active window's tab, which is not necessarily window1's.
        UpdateCursors(ActiveTab)
        If CursorProp.Visible = True Then
            CursorProp.getValuesFromGraph()
        End If
    End Sub
    ''' <summary>
    ''' Loads every dropped file into the graph of the window under the mouse; HoverWindow is set by
    ''' SetHoverValues on MouseEnter and DragEnter, and a drop with no hovered window does nothing.
    ''' </summary>
    Private Sub grpic_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If HoverWindow Is Nothing Then Exit Sub
        Dim filename As String
        Dim filenames() As String
        ' Focus goes to the hovered window first because the loaders add curves to the active
        ' graph.
        HoverWindow.Focus()
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            filenames = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each filename In filenames
                ' A file that fails to load shows its own message and returns False, but the loop
                ' still goes on to the next file.
                If Options.ckbDandDallColumns.Checked = True Then
                    LoadAllColumns(filename)
                Else
                    LoadCurve(filename)
                End If
            Next
        End If
        ' The properties dialog is refreshed once, after all files are loaded.
        If GraphProp.Visible = True Then
            GraphProp.get_all_graphdata(False, True)
        End If
    End Sub

    Private Sub grpic_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' A drag raises no MouseEnter, so the graph under the drag becomes the hovered one here.
        SetHoverValues(sender, e)
        ' check to see if the data is a file
        If e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(DataFormats.FileDrop) Then

            ' if it is, change the drop effect to copy
            e.Effect = DragDropEffects.Copy
        Else
            ' If it isn’t a file, ignore it
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected tab of the active tab control and then selects the tab at the same
    ''' position, or the new last tab; e.g. removing index 3 of 4 tabs leaves 3 tabs and Min(2, 3)
    ''' selects index 2.
    ''' </summary>
    Public Sub delGraph()
        Dim tabnumber As Integer
        If ActiveTabControl() IsNot Nothing AndAlso ActiveTabIndex() >= 0 Then
            tabnumber = ActiveTabIndex()
            ActiveTabControl().TabPages.RemoveAt(ActiveTabIndex())
            ' The reselection runs only while the control still reports a selected index after the
            ' removal.
            If ActiveTabIndex() >= 0 Then
                tabnumber = Math.Min(ActiveTabControl.TabCount - 1, tabnumber)
                ActiveTabControl.SelectedIndex = tabnumber
            End If
        End If
        UpdateActiveGraphMenus()
        UpdateCursors(ActiveTab)
        If CursorProp.Visible = True Then
            CursorProp.getValuesFromGraph()
        End If
    End Sub

    '-------Load a curve to the first column
    Public Function LoadCurve2FirstCol() As Boolean
        ' Reset clears settings left on the shared dialog by earlier uses; a cancelled dialog
        ' returns False and leaves the graph untouched.
        ofdLoadCurve.Reset()
        ofdLoadCurve.Title = "Open Data File"
        ofdLoadCurve.InitialDirectory = VPcurdir
        ' With the default extension "dat" the filter becomes "Data files (*.dat)|*.dat|All
        ' files(*.*)|*.*".
        ofdLoadCurve.Filter = "Data files (*." & Options.txtDefaultDataExt.Text & ")|*." & Options.txtDefaultDataExt.Text & "|All files(*.*)|*.*"

        If ofdLoadCurve.ShowDialog() <> DialogResult.OK Then
            Return False
        End If
        Dim filename = ofdLoadCurve.FileName

        Return LoadCurve(filename)
    End Function

    '-------Load a curve to the first column
    Friend Function LoadCurve(ByVal filename As String) As Boolean
        ' Reads one curve from filename into the active graph and returns False when there is no
        ' active graph or the read fails.
        If activeXYplot() Is Nothing Then Return False
        Dim curve2 As New curve
        Dim linecount As Integer
        Dim Headline As String = ""
        Dim labelY As String = ""

        If LoadCurveFromFile(filename, curve2, linecount) = False Then
            ' A linecount of -1 from LoadCurveFromFile means the file could not be opened; any
            ' other value is reported as the corrupt line.
            If linecount = -1 Then
                MessageBox.Show("Unable to open file""" & filename & """!")
            Else
                MessageBox.Show("Line " & linecount.ToString & " corrupt in file """ & filename & """!")
            End If
            Return False
        End If

        If Options.ckbUseCurveHeaders.Checked = True Then
            Dim HeaderLabels As New List(Of String)
            'get all the labels from the curve header
            Dim columncount = GetCurveHeader(filename, HeaderLabels, Headline, labelY)
            ' Header values fill the headline and axis labels only while those are empty, so the
            ' first file with a header sets them and later files keep them.
            If Headline.Length > 0 And activeXYplot.Headline.Length = 0 Then
                activeXYplot.Headline = Headline
            End If
            If labelY.Length > 0 And activeXYplot.YLabel.Length = 0 Then
                activeXYplot.YLabel = labelY
            End If
            If columncount > 0 And activeXYplot.XLabel.Length = 0 Then
                activeXYplot.XLabel = HeaderLabels(0)
            End If

            ' The second header label names the y data; with fewer labels the title is the file
            ' name without extension, e.g. "run1" for "run1.txt".
            If columncount > 1 Then
                curve2.title = HeaderLabels(1)
            Else
                curve2.title = Path.GetFileNameWithoutExtension(filename)
            End If
        Else
            curve2.title = Path.GetFileNameWithoutExtension(filename)
        End If
        curve2.xcolumn = 1
        curve2.ycolumn = 2
        ' The curve takes the tab's current colour counter, and the counter then moves on to the
        ' next colour, wrapping at the end of ColorList.
        curve2.linecolorno = ActiveTab.NewColorCount
        ActiveTab.NewColorCount = NewColorIndex()
        setCurveDefaults(curve2)
        If Options.ckbCountUpMarkers.Checked = True Then
            ' The marker type is the already advanced counter cast to marktypes, so marker shapes
            ' step along with the colours.
            curve2.marktype = CType(ActiveTab.NewColorCount, marktypes)
        End If
        activeXYplot.AddCurve(curve2)
        ' After AddCurve, a count below 2 means this is the graph's only curve, so the first-curve
        ' autoscale option applies; otherwise the subsequent-curves option does.
        If activeXYplot.CurveList.Count < 2 Then
            RedrawSynchActiveXY(Options.ckbAutoFirstCurve.Checked, False, True, False)
        Else
            RedrawSynchActiveXY(Options.ckbAutoSubsequentCurves.Checked, False, True, False)
        End If
        Return True
    End Function
    '-------Load all Y columns as curves to the first column
    Friend Function LoadAllColumns() As Boolean
        ofdLoadCurve.Reset()
        ofdLoadCurve.Title = "Open Data File"
        ofdLoadCurve.InitialDirectory = VPcurdir

        ofdLoadCurve.Filter = "Data files (*." & Options.txtDefaultDataExt.Text & ")|*." & Options.txtDefaultDataExt.Text & "|All files(*.*)|*.*"

        If ofdLoadCurve.ShowDialog() <> DialogResult.OK Then
            Return False
        End If
        Dim filename = ofdLoadCurve.FileName

        Return LoadAllColumns(filename)
    End Function
    ''' <summary>
    ''' Loads each y column of filename as its own curve against x column 1; e.g. header labels "t a
    ''' b" give two curves from columns (1,2) and (1,3), titled "a" and "b".
    ''' </summary>
    Friend Function LoadAllColumns(ByVal filename As String) As Boolean
        Dim columnNumberY, linecount, columncount As Integer
        Dim HeaderLabels As New List(Of String)
        Dim labelY As String = ""
        Dim headerFlag As Boolean = False
        Dim Headline As String = ""

        If Options.ckbUseCurveHeaders.Checked = True Then
            ' columncount is the number of header labels found; columnNumberY is then the number
            ' of y columns, taken from the labels when there are at least two, otherwise from
            ' GetColumnNumber.
            columncount = GetCurveHeader(filename, HeaderLabels, Headline, labelY)
            If Headline.Length > 0 And activeXYplot.Headline.Length = 0 Then
                activeXYplot.Headline = Headline
            End If
            If labelY.Length > 0 And activeXYplot.YLabel.Length = 0 Then
                activeXYplot.YLabel = labelY
            End If
            If columncount > 0 And activeXYplot.XLabel.Length = 0 Then
                activeXYplot.XLabel = HeaderLabels(0)
            End If
            If columncount > 1 Then
                columnNumberY = columncount - 1
                headerFlag = True
            Else
                columnNumberY = GetColumnNumber(filename) - 1
            End If
        Else
            columnNumberY = GetColumnNumber(filename) - 1
        End If
        ' No y column beyond the first: the single curve reads columns 0 and 1 and its x axis is
        ' labelled "Row".
        If columnNumberY = 0 Then
            'load one curve
            Dim curve As New curve
            If LoadCurveFromFile(filename, curve, linecount, 0, 1) = False Then
                If linecount = -1 Then
                    MessageBox.Show("Unable to open file""" & filename & """!")
                Else
                    MessageBox.Show("Line " & linecount.ToString & " corrupt in file """ & filename & """!")
                End If
            Else
                ' When the header gave any labels, the first one titles the curve and "Row"
                ' replaces the x label set above; without labels the title is e.g. "run1_0:1" and
                ' "Row" is used only if the x label is empty.
                If columncount > 0 Then
                    curve.title = HeaderLabels(0)
                    activeXYplot.XLabel = "Row"
                Else
                    curve.title = Path.GetFileNameWithoutExtension(filename) & "_0:1"
                    If activeXYplot.XLabel = "" Then activeXYplot.XLabel = "Row"
                End If
                curve.xcolumn = 0
                curve.ycolumn = 1
                curve.linecolorno = ActiveTab.NewColorCount
                ActiveTab.NewColorCount = NewColorIndex()
                setCurveDefaults(curve)
                If Options.ckbCountUpMarkers.Checked = True Then
                    curve.marktype = CType(ActiveTab.NewColorCount, marktypes)
                End If
                activeXYplot.AddCurve(curve)
            End If
            ' Raising the count to 1 makes the redraw test below compare the curve count with 2,
            ' as for one loaded curve.
            columnNumberY += 1
        Else
            'load multiple curves
            Dim curve As curve
            ' index is the 1-based data column of each y curve, from 2 to columnNumberY + 1; the
            ' header label at index - 1 belongs to that column.
            For index = 2 To columnNumberY + 1
                curve = New curve
                If LoadCurveFromFile(filename, curve, linecount, 1, index) = False Then
                    If linecount = -1 Then
                        MessageBox.Show("Unable to open file""" & filename & """!")
                    Else
                        MessageBox.Show("Line " & linecount.ToString & " corrupt in file """ & filename & """!")
                    End If
                    ' A failed column stops the loop at once; curves already added from earlier
                    ' columns stay in the graph and no redraw is done.
                    Return False
                End If
                If headerFlag = True Then
                    curve.title = HeaderLabels(index - 1)
                Else
                    ' Without header labels the title shows the columns, e.g. "run1_1:3" for
                    ' column 3.
                    curve.title = Path.GetFileNameWithoutExtension(filename) & "_1:" & index
                End If
                curve.xcolumn = 1
                curve.ycolumn = index
                curve.linecolorno = ActiveTab.NewColorCount
                ActiveTab.NewColorCount = NewColorIndex()
                setCurveDefaults(curve)
                If Options.ckbCountUpMarkers.Checked = True Then
                    curve.marktype = CType(ActiveTab.NewColorCount, marktypes)
                End If
                activeXYplot.AddCurve(curve)
            Next
        End If

        ' The first-curve autoscale option is used when the graph holds fewer than columnNumberY +
        ' 1 curves; e.g. two y columns loaded into an empty graph give 2 < 3, while one earlier
        ' curve gives 3, which takes the subsequent-curves option.
        If activeXYplot.CurveList.Count < columnNumberY + 1 Then
            RedrawSynchActiveXY(Options.ckbAutoFirstCurve.Checked, False, True, False)
        Else
            RedrawSynchActiveXY(Options.ckbAutoSubsequentCurves.Checked, False, True, False)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the colour counter that follows the active tab's one, wrapping to 0; e.g. with 8
    ''' colours a counter of 7 gives 0, and with no active tab the result is 0.
    ''' </summary>
    Friend Function NewColorIndex() As Integer
        If ActiveTab() Is Nothing Then Return 0
        Dim newcolor As Integer = ActiveTab.NewColorCount + 1
        If newcolor >= ColorList.Count Then newcolor = 0
        Return newcolor
    End Function
    ''' <summary>
    ''' Moves the page at start to target and shifts the pages between them by one; e.g. start 3,
    ''' target 1 turns A B C D into A D B C. Equal or negative indexes, or an index at or beyond
    ''' TabCount, leave the pages unchanged.
    ''' </summary>
    Friend Sub moveTabPage(ByVal start As Integer, ByVal target As Integer)
        Dim index As Integer
        If start = target Or start < 0 Or target < 0 Then Exit Sub
        If ActiveTabControl() Is Nothing Then Exit Sub
        If (ActiveTabControl.TabCount <= Math.Max(start, target)) Then Exit Sub
        ' The moving page is kept aside because the shifting loop overwrites its slot first.
        Dim t_tab As TabPage = ActiveTabControl().TabPages.Item(start)
        If start > target Then
            For index = start To target + 1 Step -1
                ActiveTabControl.TabPages.Item(index) = ActiveTabControl().TabPages.Item(index - 1)
            Next index
        Else
            For index = start To target - 1
                ActiveTabControl.TabPages.Item(index) = ActiveTabControl().TabPages.Item(index + 1)
            Next index
        End If
        ActiveTabControl.TabPages.Item(target) = t_tab
    End Sub
    ''' <summary>
    ''' Swaps two pages of the active tab control.
    ''' </summary>
    Friend Sub swapTabPages(ByVal page1 As Integer, ByVal page2 As Integer)
        swapTabPages(page1, page2, ActiveTabControl())
    End Sub
    ''' <summary>
    ''' Swaps the pages at page1 and page2; e.g. 1 and 3 turn A B C D into A D B C after the first
    ''' move and A D C B after the second.
    ''' </summary>
    Friend Sub swapTabPages(ByVal page1 As Integer, ByVal page2 As Integer, ByVal tabcontrol1 As TabControl)
        If page1 = page2 Or page1 < 0 Or page2 < 0 Then Exit Sub
        If tabcontrol1 IsNot Nothing Then
            If tabcontrol1.TabCount <= Math.Max(page1, page2) Then Exit Sub
            ' Moved with Remove and Insert: under Mono, writing a page into TabPages removes the
            ' page at that index first and one page is lost. The selected index stays as it was.
            Dim selected As Integer = tabcontrol1.SelectedIndex
            Dim t_tab As TabPage = tabcontrol1.TabPages.Item(Math.Max(page1, page2))
            tabcontrol1.TabPages.Remove(t_tab)
            tabcontrol1.TabPages.Insert(Math.Min(page1, page2), t_tab)
            ' After the first insert the other page has shifted one place right, which is why it
            ' is read at Min + 1.
            t_tab = tabcontrol1.TabPages.Item(Math.Min(page1, page2) + 1)
            tabcontrol1.TabPages.Remove(t_tab)
            tabcontrol1.TabPages.Insert(Math.Max(page1, page2), t_tab)
            tabcontrol1.SelectedIndex = selected
        End If
    End Sub

    ''' <summary>
    ''' Both axes use the same autoscale flag.
    ''' </summary>
    Friend Sub RedrawSynchActiveXY(ByVal autoScale As Boolean, ByVal storeArea As Boolean, ByVal resetAreaMem As Boolean, ByVal noGridExtend As Boolean)
        RedrawSynchActiveXY(autoScale, autoScale, storeArea, resetAreaMem, noGridExtend)
    End Sub
    ''' <summary>
    ''' In synchronised mode the active graph is autoscaled first so synchRange spreads its new
    ''' ranges to every window; otherwise only the active window is redrawn.
    ''' </summary>
    Friend Sub RedrawSynchActiveXY(ByVal autoScaleX As Boolean, ByVal autoScaleY As Boolean, ByVal storeArea As Boolean, ByVal resetAreaMem As Boolean, ByVal noGridExtend As Boolean, Optional ByVal updateGraphProp As Boolean = True)
        If ActiveTab() Is Nothing Then Exit Sub
        If activeXYplot() Is Nothing Then Exit Sub
        If SynchWindowsEnabled = True Then
            activeXYplot.AutoscaleCurves(autoScaleX, autoScaleY)
            synchRange(True, resetAreaMem, autoScaleX, autoScaleY, updateGraphProp)
        Else
            RedrawXYandCursorsOfWindow(ActiveWindow, autoScaleX, autoScaleY, storeArea, resetAreaMem, noGridExtend)
        End If
        UpdateBitmapSizeLabel()
        UpdateActiveGraphMenus()
        UpdatePrevNextMarkerButtons()
        ' Each visible cursor is moved again to its own x value so it sits on the redrawn graph.
        If ActiveTab.Cursor1.visible = True Then
            ActiveTab.Cursor1.MoveToXvalueInSweep(ActiveTab.Cursor1.x)
        End If
        If ActiveTab.Cursor2.visible = True Then
            ActiveTab.Cursor2.MoveToXvalueInSweep(ActiveTab.Cursor2.x)
        End If
        ' Any exception from refreshing the cursor dialog is swallowed, so the redraw itself still
        ' completes.
        Try
            If CursorProp.Visible = True Then
                CursorProp.getValuesFromGraph()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A window is redrawn by redrawing its active tab.
    ''' </summary>
    Friend Sub RedrawXYandCursorsOfWindow(ByVal window As Child, ByVal autoScaleX As Boolean, ByVal autoScaleY As Boolean, ByVal storeArea As Boolean, ByVal resetAreaMem As Boolean, ByVal noGridExtend As Boolean, Optional ByVal updateGraphProp As Boolean = True)
        RedrawXYandCursorsOfTab(ActiveTab(window), autoScaleX, autoScaleY, storeArea, resetAreaMem, noGridExtend, updateGraphProp)
    End Sub
    ''' <summary>
    ''' Draws tab1's graph into a new bitmap, puts it into the tab's picture box and brings the
    ''' cursors and properties dialog up to date.
    ''' </summary>
    Friend Sub RedrawXYandCursorsOfTab(ByVal tab1 As xyPlotTab, ByVal autoScaleX As Boolean, ByVal autoScaleY As Boolean, ByVal storeArea As Boolean, ByVal resetAreaMem As Boolean, ByVal noGridExtend As Boolean, Optional ByVal updateGraphProp As Boolean = True, Optional ByVal RefreshCursors As Boolean = True)
        If XYplotPictureboxOfTab(tab1) Is Nothing Then Exit Sub
        ' A missing or zero-sized picture box ends the redraw, since a Bitmap cannot be created
        ' with a zero width or height.
        If XYplotPictureboxOfTab(tab1).Width < 1 Or XYplotPictureboxOfTab(tab1).Height < 1 Then Exit Sub
        Dim tempbitmap As Bitmap
        Dim window As Child = WindowOfTab(tab1)
        If window Is Nothing Then Exit Sub
        Dim maintab As xyPlotTab = ActiveTab(window)
        If maintab Is Nothing Then Exit Sub

        ' The bitmap takes the size of the window's selected tab's picture box, so a tab drawn
        ' while hidden matches the visible one.
        tempbitmap = New Bitmap(XYplotPictureboxOfTab(maintab).Width, XYplotPictureboxOfTab(maintab).Height)

        ' The Graphics and pixel counts must be set before DrawGraph, which draws onto them.
        tab1.xyGraph.Graphics = Graphics.FromImage(tempbitmap)  'this determines pics on which is drawn
        tab1.xyGraph.XpixCount = tempbitmap.Size.Width
        tab1.xyGraph.YpixCount = tempbitmap.Size.Height
        ' With noGridExtend the grid extension is zeroed for this one draw and its previous value
        ' is put back afterwards.
        Dim temp1 = tab1.xyGraph.AutogridExtension
        If noGridExtend = True Then tab1.xyGraph.AutogridExtension = 0
        tab1.xyGraph.DrawGraph(autoScaleX, autoScaleY, True, True)
        If noGridExtend = True Then tab1.xyGraph.AutogridExtension = temp1
        ' The area is stored when either flag is set, and a reset of the area memory follows the
        ' store.
        If storeArea = True Or resetAreaMem = True Then tab1.xyGraph.StoreArea()
        If resetAreaMem = True Then tab1.xyGraph.ResetAreaMem()

        XYplotPictureboxOfTab(tab1).Image = tempbitmap
        ' Refresh repaints the box at once rather than waiting for the next paint message.
        XYplotPictureboxOfTab(tab1).Refresh()

        If tab1.Cursor1.visible = True Then
            tab1.Cursor1.SetToVisibleCurveSweepMove()
        End If
        If tab1.Cursor2.visible = True Then
            tab1.Cursor2.SetToVisibleCurveSweepMove()
        End If

        ' synchRange passes False here and updates all cursors itself once every window has been
        ' drawn.
        If RefreshCursors Then UpdateCursors(tab1)

        ' The properties dialog is refreshed only for the active tab.
        If updateGraphProp = True And tab1 Is ActiveTab() And GraphProp.Visible = True Then
            GraphProp.get_all_graphdata(False, False)
        End If
    End Sub
    ''' <summary>
    ''' In synchronised mode a single synchronised redraw covers every window; otherwise each MDI
    ''' child's active tab is redrawn, none of them autoscaled.
    ''' </summary>
    Friend Sub RedrawAllGraphs()
        Dim t_window As Child
        If SynchWindowsEnabled = True Then
            RedrawSynchActiveXY(False, False, False, False)
        Else
            For index = 0 To MdiChildren.Length - 1
                t_window = DirectCast(MdiChildren(index), Child)
                RedrawXYandCursorsOfWindow(t_window, False, False, False, False, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Maps a label font size to the heading size one step larger, e.g. 12 gives 14 and 14 gives
    ''' 18; any size not listed, such as 13, gives 0.
    ''' </summary>
    Private Function axissize(ByVal cursorsize As Integer) As Integer
        Select Case cursorsize
            Case 6
                Return 7
            Case 7
                Return 8
            Case 8
                Return 9
            Case 9
                Return 10
            Case 10
                Return 11
            Case 11
                Return 12
            Case 12
                Return 14
            Case 14
                Return 18
            Case 16
                Return 20
            Case 18
                Return 22
            Case 20
                Return 24
            Case 24
                Return 30
            Case 30
                Return 36
            Case Else
                Return 0
        End Select
    End Function


    ''' <summary>
    ''' Picks the tabs a bulk change applies to from the modifier keys: none gives the active tab,
    ''' Ctrl gives each window's active tab, Shift gives every tab of the active window, and Shift
    ''' with Ctrl gives every tab of every window.
    ''' </summary>
    Private Function GetAllTabsToChange() As List(Of xyPlotTab)
        Dim alltabs As New List(Of xyPlotTab)

        ' The four key tests exclude each other, so exactly one branch adds tabs; with no
        ' modifiers and no active tab the list stays empty.
        If Not My.Computer.Keyboard.ShiftKeyDown() And Not My.Computer.Keyboard.CtrlKeyDown() Then
            If ActiveTab() IsNot Nothing Then alltabs.Add(ActiveTab())
        End If
        If Not My.Computer.Keyboard.ShiftKeyDown() And My.Computer.Keyboard.CtrlKeyDown() Then
            For n = 0 To MdiChildren.Length - 1
                alltabs.Add(ActiveTab(DirectCast(MdiChildren(n), Child)))
            Next
        End If
        If My.Computer.Keyboard.ShiftKeyDown() And Not My.Computer.Keyboard.CtrlKeyDown() Then
            With TabControl(ActiveWindow).TabPages
                For n = 0 To .Count - 1
                    ' Each page is cast to xyPlotTab, so every page of these tab controls must be
                    ' one or the cast throws.
                    alltabs.Add(CType(.Item(n), xyPlotTab))
                Next
            End With
        End If
        If My.Computer.Keyboard.ShiftKeyDown() And My.Computer.Keyboard.CtrlKeyDown() Then
            For n = 0 To MdiChildren.Length - 1
                With TabControl(DirectCast(MdiChildren(n), Child)).TabPages
                    For m = 0 To .Count - 1
                        alltabs.Add(CType(.Item(m), xyPlotTab))
                    Next
                End With
            Next
        End If
        Return alltabs
    End Function
    ''' <summary>
    ''' Sets label, legend and grid fonts to Size and the heading font to axissize(Size) on every
    ''' tab chosen by the modifier keys.
    ''' </summary>
    Friend Sub SetAllFonts(ByVal Size As Integer)
        'change the font size of particular or all graphs
        Dim alltabs As New List(Of xyPlotTab)
        alltabs = GetAllTabsToChange()
        If alltabs.Count = 0 Then Exit Sub
        For Each workingtab In alltabs
            With workingtab.xyGraph
                .HeadFontSize = axissize(Size)
                .LabelFontSize = Size
                .LegendFontSize = Size
                .GridFontSize = Size
                If Options.ckbApplyFontSizeToCursorLabels.Checked Then
                    workingtab.Cursor1.labelFontSize = Size
                    workingtab.Cursor2.labelFontSize = Size
                End If
                If Options.ckbApplyFontSizeToNotes.Checked Then
                    For n = 0 To .NoteList.Count - 1
                        .NoteList(n).fontsize = Size
                    Next
                End If
                If Options.ckbApplyFontSizeToCursorLength.Checked Then

                    Dim cursorlengthindex As Integer
                    ' Cursor length steps with the font size: below 8 gives 0, 8 to 12 gives 1, 13
                    ' to 19 gives 2 and 20 or more gives 3; e.g. Size 12 gives 1.
                    Select Case Size
                        Case Is < 8
                            cursorlengthindex = 0
                        Case Is < 13
                            cursorlengthindex = 1
                        Case Is < 20
                            cursorlengthindex = 2
                        Case Else
                            cursorlengthindex = 3
                    End Select

                    CursorProp.SetCursorLength(workingtab.Cursor1, cursorlengthindex)
                    CursorProp.SetCursorLength(workingtab.Cursor2, cursorlengthindex)
                End If
                ' Without synchronisation each changed tab is redrawn here; with it, one
                ' synchronised redraw after the loop draws the active tab of each window.
                If SynchWindowsEnabled = False Then
                    RedrawXYandCursorsOfTab(workingtab, False, False, False, False, False)
                End If
            End With
        Next
        If SynchWindowsEnabled = True Then
            RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub
    ''' <summary>
    ''' Makes every window's active graph follow the active graph in two passes: the first sets the
    ''' common ranges and collects the widest margins, the second forces those margins and redraws,
    ''' and all cursors are updated only after every window is drawn.
    ''' </summary>
    Friend Sub synchRange(ByVal RedrawAll As Boolean, ByVal resetAreaMem As Boolean, ByVal autoscaleX As Boolean, ByVal autoscaleY As Boolean, ByVal updateGraphProp As Boolean)
        If activeXYplot() Is Nothing Then Exit Sub
        Dim currentwindow As Child
        Dim tab As xyPlotTab
        Dim Xsync As Boolean
        Dim Ysync As Boolean
        Xsync = (menuSessionSynchXRange.Checked = True Or menuSessionSynchXYRange.Checked = True)
        ' Y is synchronised only when the active graph is analog, and below it is applied only to
        ' analog graphs.
        Ysync = (menuSessionSynchYRange.Checked = True Or menuSessionSynchXYRange.Checked = True) And activeXYplot.gType = graphtype.analog
        Dim CommonXrange, CommonYrange As range
        Dim leftmargin As Integer = 0, rightmargin As Integer = 0
        Dim graph As XYplot
        CommonXrange.min = activeXYplot.Xrange.min
        CommonXrange.max = activeXYplot.Xrange.max
        CommonYrange.min = activeXYplot.Yrange.min
        CommonYrange.max = activeXYplot.Yrange.max
        ' New graphs take the synchronised ranges (setXYplotDefaultsFromOptions).
        NewGraphXrange = CommonXrange
        If Ysync Then NewGraphYrange = CommonYrange

        For n = 0 To MdiChildren.Length - 1
            currentwindow = DirectCast(MdiChildren(n), Child)
            If currentwindow Is Nothing Then Continue For
            tab = ActiveTab(currentwindow)
            If tab IsNot Nothing Then
                graph = activeXYplot(currentwindow)
                If Xsync = True Then
                    graph.Xrange = CommonXrange
                    If Options.ckbSynchXmargins.Checked = True Then
                        ' Dimensions are recalculated under the new range so the margins read next
                        ' are current; e.g. left margins 40 and 55 make every graph use 55 and
                        ' line up.
                        graph.CalculateDimensions(True, True)   'can be expensive
                        leftmargin = Math.Max(leftmargin, graph.MarginLeft)
                        rightmargin = Math.Max(rightmargin, graph.MarginRight)
                    End If
                Else
                    ' Without X synchronisation only the active analog graph is autoscaled in X,
                    ' and only when asked.
                    If autoscaleX = True And graph.gType = graphtype.analog And graph Is activeXYplot() Then
                        graph.AutoscaleCurves(True, False)
                    End If
                End If
                If graph.gType = graphtype.analog Then
                    If Ysync = True Then
                        graph.Yrange = CommonYrange
                    Else
                        ' The Y autoscale lock autoscales every analog graph; otherwise only the
                        ' active graph, when autoscaleY is set.
                        If menuSessionLockYautoscale.Checked Or (autoscaleY And graph Is activeXYplot) Then
                            graph.AutoscaleCurves(False, True)
                        End If
                    End If
                End If
            End If
        Next
        For n = 0 To MdiChildren.Length - 1
            currentwindow = DirectCast(MdiChildren(n), Child)
            If currentwindow Is Nothing Then Continue For
            tab = ActiveTab(currentwindow)
            If tab IsNot Nothing Then
                graph = activeXYplot(currentwindow)
                If Xsync = True And Options.ckbSynchXmargins.Checked = True Then
                    graph.ForceMargin = True
                    graph.MarginLeftForced = leftmargin
                    graph.MarginRightForced = rightmargin
                End If
                If RedrawAll = True Then
                    ' The area is stored on every synchronised redraw, and cursor updates are held
                    ' back for the loop after this pass.
                    RedrawXYandCursorsOfTab(ActiveTab(currentwindow), False, False, True, resetAreaMem, False, updateGraphProp, False)
                End If
                ' Forced margins are cleared after each draw so later single redraws use each
                ' graph's own margins.
                graph.ForceMargin = False
            End If
        Next
        If RedrawAll = True Then
            For n = 0 To MdiChildren.Length - 1
                currentwindow = DirectCast(MdiChildren(n), Child)
                UpdateCursors(ActiveTab(currentwindow))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets the line width of every curve on the tabs chosen by the modifier keys and optionally
    ''' scales the cursor thickness with it.
    ''' </summary>
    Friend Sub setAllLineWidths(ByVal width As Integer)
        Dim alltabs As New List(Of xyPlotTab)
        alltabs = GetAllTabsToChange()
        If alltabs.Count = 0 Then Exit Sub
        For Each workingtab In alltabs
            With workingtab.xyGraph
                For m = 0 To workingtab.xyGraph.CurveList.Count - 1
                    workingtab.xyGraph.CurveList.Item(m).linewidth = width
                Next
                If SynchWindowsEnabled = False Then
                    RedrawXYandCursorsOfTab(workingtab, False, False, False, False, False)
                End If
                If Options.ckbApplyLineWidthToCursorWidth.Checked Then
                    Dim cursorwidth As Integer
                    ' Cursor thickness steps with the line width: below 2 gives 1, 2 to 5 gives 3,
                    ' 6 or 7 gives 5 and 8 or more gives 7; e.g. width 4 gives 3.
                    Select Case width
                        Case Is < 2
                            cursorwidth = 1
                        Case Is < 6
                            cursorwidth = 3
                        Case Is < 8
                            cursorwidth = 5
                        Case Else
                            cursorwidth = 7
                    End Select
                    workingtab.Cursor1.picboxV.Width = cursorwidth
                    workingtab.Cursor1.picboxH.Height = cursorwidth
                    workingtab.Cursor2.picboxV.Width = cursorwidth
                    workingtab.Cursor2.picboxH.Height = cursorwidth
                    ' The cursor boxes are resized after the tab's redraw, so UpdateCursors is
                    ' called again to place them at their new thickness.
                    UpdateCursors(workingtab)
                End If
            End With
        Next
        If SynchWindowsEnabled = True Then
            RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub
End Class
