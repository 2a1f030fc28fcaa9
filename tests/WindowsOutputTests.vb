Imports System.IO
Imports main

' Window layout, session locks and synchronisation, bitmaps, print, project manager, help,
' driven through Main's menu items and handlers.
Public Class WindowsOutputTests

    ' Reset, then n windows with one graph each (the last one active).
    Private Shared Function Windows(ByVal n As Integer) As List(Of Child)
        ' The first window comes from NewWindow(), which resets as the function's comment says.
        ' Each further window comes from File > New Window and is read back as the active window,
        ' so the list is in creation order and its last entry is active. For n of 1 or less the
        ' loop runs zero times and only the first window is returned.
        Dim ws As New List(Of Child) From {NewWindow()}
        For i As Integer = 2 To n
            M.menuFileNewWindow.PerformClick()
            ws.Add(M.ActiveWindow())
        Next
        ' Lets the queued activation and layout messages from the menu clicks run before callers
        ' check positions or the active window.
        Application.DoEvents()
        Return ws
    End Function

    <Fact>
    Public Sub ArrangeInColumnsAndRowsSplitsTheMdiArea()
        ' With four windows in two columns, w is half the MDI area width by integer division. For
        ' an area 801 pixels wide, each window is 400 wide and the distinct lefts must be exactly
        ' {0, 400}.
        Dim ws As List(Of Child) = Windows(4)
        M.ArrangeWindowsInColumns(2)
        Dim w As Integer = M.mdiAreaWidth() \ 2
        Assert.All(ws, Sub(c) Assert.Equal(w, c.Width))
        Assert.Equal({0, w}, ws.Select(Function(c) c.Left).Distinct().OrderBy(Function(x) x).ToArray())
        ' Rows mirror columns on the vertical axis: each height is half the area height, and the
        ' distinct tops are 0 and that half.
        M.ArrangeWindowsInRows(2)
        Dim h As Integer = M.mdiAreaHeight() \ 2
        Assert.All(ws, Sub(c) Assert.Equal(h, c.Height))
        Assert.Equal({0, h}, ws.Select(Function(c) c.Top).Distinct().OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub ArrangeWithCentresCloserThanTheCountDoesNotDivideByZero()
        Dim ws As List(Of Child) = Windows(2)
        ' The two windows get equal sizes three pixels apart, so their centres nearly coincide.
        ' The 8-column and 8-row arrangements then only have to finish and leave every window with
        ' a positive width and height.
        ws(0).Location = New Point(0, 0)
        ws(1).Location = New Point(3, 3)
        ws(1).Size = ws(0).Size
        M.menuWindowArrange8Col.PerformClick()
        M.menuWindowArrange8Row.PerformClick()
        Assert.All(ws, Sub(c) Assert.True(c.Width > 0 AndAlso c.Height > 0))
    End Sub

    <Fact>
    Public Sub TileCascadeAndMinimizeFromTheWindowMenu()
        Dim ws As List(Of Child) = Windows(2)
        ' Vertical tiling puts the two windows side by side (same top), horizontal tiling stacks
        ' them (same left), and cascading offsets their locations.
        M.menuWindowTileVertical.PerformClick()
        Assert.Equal(ws(0).Top, ws(1).Top)
        Assert.NotEqual(ws(0).Left, ws(1).Left)
        M.menuWindowTileHorizontal.PerformClick()
        Assert.Equal(ws(0).Left, ws(1).Left)
        Assert.NotEqual(ws(0).Top, ws(1).Top)
        M.menuWindowCascade.PerformClick()
        Assert.NotEqual(ws(0).Location, ws(1).Location)
        ' Minimize acts on ws(1), the active window, and a second click returns it to Normal, so
        ' the item toggles.
        M.menuWindowMinimize.PerformClick()
        Assert.Equal(FormWindowState.Minimized, ws(1).WindowState)
        M.menuWindowMinimize.PerformClick()
        Assert.Equal(FormWindowState.Normal, ws(1).WindowState)
    End Sub

    <Fact>
    Public Sub WindowSizeAndPositionDialogMovesTheActiveWindow()
        Dim w As Child = Windows(1)(0)
        ' Answer gets the action that opens the dialog and a function that receives the dialog
        ' form, fills its four boxes and returns OK.
        Answer(Sub() M.menuWindowSizePos.PerformClick(),
               Function(f)
                   Dim d As WindowSizePos = DirectCast(f, WindowSizePos)
                   d.txtX.Text = "30" : d.txtY.Text = "20" : d.txtWidth.Text = "300" : d.txtHeight.Text = "250"
                   Return DialogResult.OK
               End Function)
        ' Bounds compares x, y, width and height at once, here 30, 20, 300 and 250.
        Assert.Equal(New Rectangle(30, 20, 300, 250), w.Bounds)
    End Sub

    <Fact>
    Public Sub FreezeKeepsTheLayoutAsFractionsOfTheMdiArea()
        Dim ws As List(Of Child) = Windows(2)
        M.ArrangeWindowsInColumns(2)
        M.menuWindowFreeze.PerformClick()
        Assert.True(M.menuWindowFreeze.Checked)
        ' The main form is widened by 200 and the resize-end handler is run by name. With freeze
        ' on, each window must then be half the new area width, give or take one pixel for
        ' rounding.
        M.Width += 200
        Run(M, "WindowResizeEnd")
        Assert.All(ws, Sub(c) Assert.InRange(c.Width, M.mdiAreaWidth() \ 2 - 1, M.mdiAreaWidth() \ 2 + 1))
        ' Unfreezing clears the check and re-enables Size/Position. The width is then put back so
        ' later tests see the same main form size.
        M.menuWindowFreeze.PerformClick()
        Assert.False(M.menuWindowFreeze.Checked)
        Assert.True(M.menuWindowSizePos.Enabled)
        M.Width -= 200
    End Sub

    <Fact>
    Public Sub FitMainWindowToGraphWindows()
        Dim w As Child = Windows(1)(0)
        ' The window starts at 40,30 and is 300 by 200. Fit Size must move it to the origin and
        ' size the main form so the MDI area is exactly 300 by 200. The form is then reset to 900
        ' by 700 for later tests.
        w.Bounds = New Rectangle(40, 30, 300, 200)
        M.menuWindowFitSize.PerformClick()
        Assert.Equal(Point.Empty, w.Location)
        Assert.Equal(300, M.mdiAreaWidth())
        Assert.Equal(200, M.mdiAreaHeight())
        M.Size = New Size(900, 700)
    End Sub

    ' Mono activates a window the user clicks (title, graph, Window menu list) through its MDI client,
    ' without MdiChildActivate.
    <Fact>
    Public Sub UserActivationOfAWindowIsFollowedByTitleMenusAndCursorProperties()
        Dim ws As List(Of Child) = Windows(2)
        ' The curve goes into ws(0). Then ws(1), which has no curve, is made active, so Show
        ' Cursors starts out disabled.
        ws(0).Activate()
        M.LoadCurve(Data("ua.txt", 2))
        ws(1).Activate()
        Dim cp As CursorProp = Global.main.My.MyProject.Forms.CursorProp
        cp.Show()
        Application.DoEvents()
        Assert.False(M.menuGraphShowCursors.Enabled)
        ' The main form has exactly one MdiClient. Its non-public ActivateChild is called through
        ' reflection, so ws(0) is activated by the client rather than by Activate. The title, the
        ' cursor menu and the CursorProp window name must all follow ws(0).
        Dim client As MdiClient = M.Controls.OfType(Of MdiClient)().Single()
        client.GetType().GetMethod("ActivateChild", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(client, {ws(0)})
        Application.DoEvents()
        Assert.EndsWith("[" & ws(0).Text & "]", M.Text)
        Assert.True(M.menuGraphShowCursors.Enabled)
        Assert.Equal(ws(0).Text, cp.txtWindowName.Text)
    End Sub

    ' The throwaway window that refreshes the window list resizes a maximized window while no
    ' graph is active.
    <Fact>
    Public Sub RenameMaximizedWindowWithCursors()
        Dim w As Child = Windows(1)(0)
        ' A maximized window holds a curve with its cursors shown before it is renamed. The rename
        ' dialog's only TextBox receives the new name.
        M.LoadCurve(Data("rn.txt", 2))
        w.WindowState = FormWindowState.Maximized
        M.menuGraphShowCursors.PerformClick()
        Answer(Sub() M.menuEditRenameWindow.PerformClick(),
               Function(f)
                   f.Controls.OfType(Of TextBox)().Single().Text = "Run2"
                   Return DialogResult.OK
               End Function)
        Assert.Equal("Run2", w.Text)
        Reset()   ' fails on an exception in the message loop
    End Sub

    <Fact>
    Public Sub PreviousAndNextWindowFollowTheWindowList()
        Dim ws As List(Of Child) = Windows(3)
        ' With three windows and the middle one active, the previous and next windows are its
        ' neighbours in creation order.
        ws(1).Activate()
        Application.DoEvents()
        Assert.Same(ws(0), M.PrevWindow())
        Assert.Same(ws(2), M.NextWindow())
    End Sub

    <Fact>
    Public Sub SynchronizeXRangesCopiesTheActiveRange()
        Dim ws As List(Of Child) = Windows(2)
        ' The first curve goes into ws(1), which is active after Windows(2). Then ws(0) is
        ' activated and gets the second curve, so Plot below is ws(0)'s graph.
        M.LoadCurve(Data("s1.txt", 2, 1))
        ws(0).Activate()
        Application.DoEvents()
        M.LoadCurve(Data("s2.txt", 2, 3))
        ' The range is read, changed and assigned back through Xrange, so the property setter runs
        ' on the new values.
        Dim r As range = Plot.Xrange
        r.min = 2 : r.max = 7
        Plot.Xrange = r
        ' ws(1)'s range is compared with the active range as stored after the setter, not with the
        ' literals 2 and 7, to nine decimal places.
        M.menuSessionSynchXRange.PerformClick()
        Dim other As XYplot = M.activeXYplot(ws(1))
        Assert.Equal(Plot.Xrange.min, other.Xrange.min, 9)
        Assert.Equal(Plot.Xrange.max, other.Xrange.max, 9)
        Assert.True(M.SynchWindowsEnabled)
        M.menuSessionSynchNoneRange.PerformClick()
        Assert.False(M.menuSessionSynchXRange.Checked)
    End Sub

    <Fact>
    Public Sub LockXRangesKeepsXWhenZooming()
        Windows(1)
        M.LoadCurve(Data("l.txt", 2))
        ' With X locked, zooming in must leave the X range unchanged while the Y span changes.
        M.menuSessionLockX.PerformClick()
        Assert.False(M.menuSessionLockNone.Checked)
        Dim x As range = Plot.Xrange, y As range = Plot.Yrange
        M.menuViewZoomIn.PerformClick()
        Assert.Equal(x.min, Plot.Xrange.min, 9)
        Assert.Equal(x.max, Plot.Xrange.max, 9)
        Assert.NotEqual(y.max - y.min, Plot.Yrange.max - Plot.Yrange.min)
    End Sub

    <Fact>
    Public Sub SynchronizeTabSelectionsSwitchesEveryWindow()
        Dim ws As List(Of Child) = Windows(2)
        ' Each window gets a second graph, so both have tab indexes 0 and 1 to switch between.
        ws.ForEach(Sub(c) M.addGraph(c))
        M.menuSessionSynchronizeTabs.PerformClick()
        Try
            ws(1).TabControl1.SelectedIndex = 0
            Application.DoEvents()
            Assert.Equal(0, ws(0).TabControl1.SelectedIndex)
        Finally
            ' Synchronisation is toggled off in Finally, even when the assertion fails, so the
            ' setting does not carry into later tests.
            M.menuSessionSynchronizeTabs.PerformClick()
        End Try
        Assert.False(M.SynchTabs)
    End Sub

    <Fact>
    Public Sub ShowToolbarAndStatusbarToggle()
        Windows(1)
        ' Each item toggles its strip. Two clicks of each hide both strips and then show them
        ' again.
        M.menuSessionShowToolbar.PerformClick()
        M.menuSessionShowStatusbar.PerformClick()
        Assert.False(M.ToolStrip1.Visible)
        Assert.False(M.StatusStrip1.Visible)
        M.menuSessionShowToolbar.PerformClick()
        M.menuSessionShowStatusbar.PerformClick()
        Assert.True(M.ToolStrip1.Visible AndAlso M.StatusStrip1.Visible)
    End Sub

    <Fact>
    Public Sub BitmapSizeDialogSizesTheGraph()
        Windows(1)
        Answer(Sub() M.menuEditBitmapSize.PerformClick(),
               Function(f)
                   Dim d As BmpSize = DirectCast(f, BmpSize)
                   d.txtWidth.Text = "400" : d.txtHeight.Text = "250"
                   Return DialogResult.OK
               End Function)
        ' The dialog's 400 by 250 becomes the size of the active graph's picture box.
        Assert.Equal(New Size(400, 250), M.ActiveXYplotPicturebox().Size)
    End Sub

    <Fact>
    Public Sub SaveGraphBitmapAndAllWindowBitmapsWriteTheStoredFiles()
        Dim w As Child = Windows(1)(0)
        M.LoadCurve(Data("b.txt", 2))
        Dim f1 As String = Path.Combine(Dir, "graph1.png")
        Dim f2 As String = Path.Combine(Dir, "graph2.bmp")
        ' Both files are deleted first, so their existence afterwards shows that the menu items
        ' wrote them.
        File.Delete(f1) : File.Delete(f2)
        ' The target file is stored on the plot, and the menus are updated so the save item works
        ' from that name.
        Plot.GraphicsFile = f1
        M.UpdateActiveGraphMenus()
        M.menuFileSaveGraphBitmap.PerformClick()
        ' Using disposes the image before the delete below; Image.FromFile keeps the file open
        ' until then.
        Using img As Image = Image.FromFile(f1)
            Assert.Equal(M.ActiveXYplotPicturebox().Size, img.Size)
        End Using
        File.Delete(f1)
        ' A second graph in w gets f2 as its file. Saving all window bitmaps must write it and
        ' write f1 again from the first graph's stored name.
        M.addGraph(w)
        Plot.GraphicsFile = f2
        M.UpdateActiveGraphMenus()
        M.menuFileSaveWindowGraphBitmaps.PerformClick()
        Assert.True(File.Exists(f1) AndAlso File.Exists(f2))
    End Sub

    <Fact>
    Public Sub CopyBitmapToClipboardStacksTheGraphs()
        Windows(1)
        M.LoadCurve(Data("c.txt", 2))
        ' Clearing first means ContainsImage can only be true if the copy put an image there.
        Clipboard.Clear()
        Assert.False(Clipboard.ContainsImage())
        M.menuEditCopyBMPToClipboard.PerformClick()
        ' Mono reports the image but does not hand it back (GetImage gives Nothing).
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub PrintPageDrawsTheGraphInsideTheMargins()
        Windows(1)
        M.LoadCurve(Data("p.txt", 2))
        Dim page As New Bitmap(850, 1100)
        Using g As Graphics = Graphics.FromImage(page)
            g.Clear(Color.White)
            ' The handler runs on an 850 by 1100 page with margin bounds of 100,100 and 650 by
            ' 900. The pixel at 50,50 lies outside the margins and must stay white.
            Run(M, "PrintDocument_PrintPage", New Object(), New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing))
        End Using
        Assert.Equal(Color.White.ToArgb(), page.GetPixel(50, 50).ToArgb())
        Dim drawn As Integer = 0
        ' Samples every fifth pixel across the margin width (x 100 to 749) and the upper part of
        ' the page (y 100 to 500). That is 130 by 81 = 10530 samples, of which more than 100 must
        ' be non-white.
        For x As Integer = 100 To 749 Step 5
            For y As Integer = 100 To 500 Step 5
                If page.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then drawn += 1
            Next
        Next
        Assert.True(drawn > 100)
    End Sub

    <Fact>
    Public Sub PrintGraphWithoutPrinterShowsThePagePreview()
        Windows(1)
        ' When printers are installed the test returns early, so the preview check runs only on
        ' machines without one. The preview's image must have the same 850 by 1100 page size.
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then Return
        M.menuFilePrintGraph.PerformClick()
        Dim preview As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text.Contains("Preview"))
        Assert.NotNull(preview)
        Dim pb As PictureBox = DirectCast(preview.Controls(0), PictureBox)
        Assert.Equal(New Size(850, 1100), pb.Image.Size)
        preview.Hide()
        preview.Close()
    End Sub

    <Fact>
    Public Sub ProjectManagerShowsWindowsGraphsCurvesAndAddsGraphToTheShownWindow()
        Dim ws As List(Of Child) = Windows(2)
        M.LoadCurve(Data("pm.txt", 2))
        Dim count As Integer = -1
        Answer(Sub() M.WindowManagerToolStripMenuItem.PerformClick(),
               Function(f)
                   ' Two root nodes are expected, one for each window.
                   count = DirectCast(f, WindowManager).TreeView1.Nodes.Count
                   Return DialogResult.OK
               End Function)
        Assert.Equal(2, count)
        ' A separate WindowManager is filled by UpdateList to inspect the tree. Node 1 is ws(1),
        ' and its first graph node holds the one curve loaded while ws(1) was active.
        Dim wm As New WindowManager
        wm.UpdateList()
        Assert.Equal(ws(1).Text, wm.TreeView1.Nodes(1).Text)
        Assert.Equal(1, wm.TreeView1.Nodes(1).Nodes(0).Nodes.Count)
        ' The first (not active) window's node adds a graph to that window.
        wm.TreeView1.SelectedNode = wm.TreeView1.Nodes(0)
        ' Raise runs the click handler by name. With ws(0)'s window node selected, the graph goes
        ' to ws(0) even though ws(1) is active.
        Raise(wm, "btnAddGraph_Click")
        Assert.Equal(2, ws(0).TabControl1.TabCount)
        Assert.Equal(1, ws(1).TabControl1.TabCount)
        ' A graph node adds the new graph right after it, and the new graph is the one shown.
        wm.TreeView1.SelectedNode = wm.TreeView1.Nodes(0).Nodes(0)
        Raise(wm, "btnAddGraph_Click")
        ' Selecting ws(0)'s first graph inserts the new graph at index 1 and selects it. The form
        ' was built directly, so it is disposed here.
        Assert.Equal(1, ws(0).TabControl1.SelectedIndex)
        wm.Dispose()
    End Sub

    ''' <summary>
    ''' Tab page texts in tab order, used to compare graph order before and after moves.
    ''' </summary>
    Private Shared Function Titles(ByVal w As Child) As String()
        Return w.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
    End Function

    ' As Edit > Project Manager shows it (modal): Up, Down, Delete Graph, Close Project.
    <Fact>
    Public Sub ProjectManagerMovesAndDeletesGraphsAndClosesAProject()
        Dim ws As List(Of Child) = Windows(2)
        ' ws(0) ends with two graphs and ws(1) with three.
        M.addGraph(ws(0))
        M.addGraph(ws(1))
        M.addGraph(ws(1))
        Dim a As String() = Titles(ws(0)), b As String() = Titles(ws(1))
        Dim tabsB As String() = Nothing, nodesB As String() = Nothing, projects As Integer = -1
        Drive(Sub() M.WindowManagerToolStripMenuItem.PerformClick(), DialogResult.OK,
            Function()
                Dim wm As WindowManager = Find(Of WindowManager)()
                If wm Is Nothing Then Return False
                With wm.TreeView1
                    ' Up on ws(0)'s second graph gives {a1, a0}. Down on ws(1)'s first graph gives
                    ' {b1, b0, b2}, and deleting the third leaves {b1, b0}. The titles and node
                    ' texts are captured before Close Project removes ws(1).
                    .SelectedNode = .Nodes(0).Nodes(1)
                    wm.btnUp.PerformClick()
                    .SelectedNode = .Nodes(1).Nodes(0)
                    wm.btnDown.PerformClick()
                    .SelectedNode = .Nodes(1).Nodes(2)
                    wm.btnDelGraph.PerformClick()
                    tabsB = Titles(ws(1))
                    nodesB = .Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                    .SelectedNode = .Nodes(1)
                    wm.btnDelProject.PerformClick()
                    projects = .Nodes.Count
                End With
                wm.btnOK.PerformClick()
                Return True
            End Function)
        Assert.Equal({a(1), a(0)}, Titles(ws(0)))
        ' The moved graph, now first, is the selected tab.
        Assert.Equal(0, ws(0).TabControl1.SelectedIndex)
        Assert.Equal({b(1), b(0)}, tabsB)
        Assert.Equal(tabsB, nodesB)
        Assert.Equal(1, projects)
        ' After Close Project only ws(0) remains a child, and the tree has one root.
        Assert.Equal({ws(0)}, M.MdiChildren)
    End Sub

    <Fact>
    Public Sub GraphLeftAndRightSwapTheActiveGraphWithItsNeighbour()
        Dim w As Child = Windows(1)(0)
        M.addGraph(w)
        M.addGraph(w)
        Dim t As String() = Titles(w)
        ' With tabs t0, t1, t2 and t1 selected, Left swaps t1 with t0 and the selection follows to
        ' 0. Two Rights move it to t0, t1, t2 and then t0, t2, t1, ending at index 2.
        w.TabControl1.SelectedIndex = 1
        M.butGraphLeft.PerformClick()
        Assert.Equal({t(1), t(0), t(2)}, Titles(w))
        Assert.Equal(0, w.TabControl1.SelectedIndex)
        M.butGraphRight.PerformClick()
        M.butGraphRight.PerformClick()
        Assert.Equal({t(0), t(2), t(1)}, Titles(w))
        Assert.Equal(2, w.TabControl1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ManualIsShownAsTextInTheHelpForm()
        ' The manual is the help file in the help folder beside the main program's assembly.
        Dim file As String = Path.Combine(Path.GetDirectoryName(GetType(Global.main.Main).Assembly.Location), "help", "VaryPlot.htm")
        Dim h As Global.main.Help = Global.main.My.MyProject.Forms.Help
        h.ShowManual(file)
        ' The Mono.Runtime type exists only under Mono, so the text checks run only there. They
        ' expect the title first, no tag characters left, and a line of the menu list.
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Assert.StartsWith("VaryPlot manual", h.txtManual.Text)
        Assert.DoesNotContain("<", h.txtManual.Text)
        Assert.Contains("- Print Graph: print the active graph.", h.txtManual.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInformation()
        Windows(1)
        Dim texts As New List(Of String)
        Answer(Sub() M.menuHelpAbout.PerformClick(),
               Function(f)
                   Dim a As AboutBox1 = DirectCast(f, AboutBox1)
                   texts.AddRange({a.Text, a.LabelProductName.Text, a.LabelCompanyName.Text})
                   Return DialogResult.OK
               End Function)
        ' My.Application.Info describes the entry assembly: here the test runner, in the program main.exe.
        Dim info = Global.main.My.MyProject.Application.Info
        Assert.Equal({"Info " & info.Title, info.ProductName, info.CompanyName}, texts.ToArray())
        ' Title and company are also read directly from the attributes of the main program's
        ' assembly, not from the entry assembly.
        Dim asm As Reflection.Assembly = GetType(Global.main.Main).Assembly
        Assert.Equal("VaryPlot", asm.GetCustomAttributes(GetType(Reflection.AssemblyTitleAttribute), False).Cast(Of Reflection.AssemblyTitleAttribute)().Single().Title)
        Assert.Equal("The curve viewer developers", asm.GetCustomAttributes(GetType(Reflection.AssemblyCompanyAttribute), False).Cast(Of Reflection.AssemblyCompanyAttribute)().Single().Company)
    End Sub

    <Fact>
    Public Sub CursorOnHiddenTabStaysVisible()
        Dim w As Child = Windows(1)(0)
        M.LoadCurve(Data("cv.txt", 2))
        ' Cursor1 is made visible on the first tab. Adding a second graph hides that tab, and
        ' Cursor1 must stay visible while Cursor2 stays hidden.
        M.ActiveTab().Cursor1.visible = True
        M.addGraph(w)
        Application.DoEvents()
        Dim first As xyPlotTab = DirectCast(w.TabControl1.TabPages(0), xyPlotTab)
        Assert.True(first.Cursor1.visible)
        Assert.False(first.Cursor2.visible)
    End Sub

    <Fact>
    Public Sub WindowWithoutGraphUpdatesMenusAndResizes()
        Reset()
        ' AddWindow(False) gives a window without a graph. Menu updates, the child's resize-end
        ' handler and a Z key press on the main form must all run without a graph present, and
        ' Print Graph must be disabled.
        Dim w As Child = M.AddWindow(False)
        M.UpdateActiveGraphMenus()
        Raise(w, "Child_ResizeEnd")
        Assert.False(M.menuFilePrintGraph.Enabled)
        Run(M, "Main_KeyDown", M, New KeyEventArgs(Keys.Z))
    End Sub

    <Fact>
    Public Sub ClosingCursorPropertiesOnlyHidesIt()
        Windows(1)
        M.LoadCurve(Data("cp.txt", 2))
        Dim cp As CursorProp = Global.main.My.MyProject.Forms.CursorProp
        ' The form is filled from the graph, shown, then closed. It must stay undisposed and only
        ' hidden, so the same default instance can be shown again.
        cp.getValuesFromGraph()
        cp.Show()
        Application.DoEvents()
        cp.Close()
        Application.DoEvents()
        Assert.False(cp.IsDisposed)
        Assert.False(cp.Visible)
    End Sub

End Class
