' Handles the main MDI form's File, Edit, View and Graph menu commands. Saving writes a plain-text
' script: "setapplication" lines for form-level options, then one block per child window from
' saveWindowToScript, and optionally the freeze state last. Copy, Cut and Duplicate fill a set of
' shared fields (CopyGraph, CopyCursor1/2, their visibility flags, CopyGraphTitle) and set
' CopyGraphValid; Paste and Duplicate replay those fields into a fresh graph made by addGraph. The
' View commands collect target tabs with GetAllTabsToChange, then either redraw each tab on its
' own or, when SynchWindowsEnabled, do the cheap per-graph step and finish with one synchronized
' redraw.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.IO.Ports
Imports System.Windows.Forms.ToolStripMenuItem
Imports System.Windows.Forms.ToolStripButton


Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Objects, Fields, Properties, Constants"

    '' objects and variables
    Private r As ToolStripButton
    'variables for copy/paste options

#End Region
#Region "Interfaces"
#Region "Menu File"

    ''' <summary>
    ''' Writes the session script to SessionFilename, which must already be set
    ''' (menuFileSaveSessionAs sets it first). Every line is a text command, and the window blocks
    ''' are separated by blank lines.
    ''' </summary>
    Private Sub SaveSession()
        If ActiveWindow() Is Nothing Then Exit Sub
        ' Code page 1252 is the Windows Western single-byte encoding; it is chosen explicitly
        ' rather than the UTF-8 default of StreamWriter.
        Dim enc As Encoding = Encoding.GetEncoding(1252) 'System default
        Dim writer As StreamWriter
        Dim i As Integer
        Try
            enc = System.Text.Encoding.GetEncoding(1252) 'System default
            writer = New StreamWriter(SessionFilename, False, enc)
            ' VB's And binds tighter than Or, so the size line is written when window size saving
            ' is on, or when freeze saving is on and the window is currently frozen.
            If (Options.ckbSaveWindowSize.Checked Or Options.ckbSaveFreezeState.Checked And menuWindowFreeze.Checked) Then
                writer.WriteLine("setapplication size=" & Me.Size.Width.ToString & ":" & Me.Size.Height.ToString & " maximize=" & (IIf(Me.WindowState() = FormWindowState.Maximized, "yes", "no")).ToString)
            End If
            If (Options.ckbSaveWindowLoc.Checked) Then
                writer.WriteLine("setapplication location=" & Me.Location.X.ToString & ":" & Me.Location.Y.ToString)
            End If
            If (Options.ckbSaveSessionOptions.Checked) Then
                writer.WriteLine("setapplication showtoolbar=" & IIf(Me.menuSessionShowToolbar.Checked, "yes", "no"))
                writer.WriteLine("setapplication showstatusbar=" & IIf(Me.menuSessionShowStatusbar.Checked, "yes", "no"))
                ' The key is written without a line end; exactly one of the branches below
                ' finishes the line. The checks run in order, so x wins over y, and y over autoy;
                ' with none of the three checked the value is none.
                writer.Write("setapplication lockrange=")
                If Me.menuSessionLockX.Checked Then
                    writer.WriteLine("x")
                ElseIf Me.menuSessionLockY.Checked Then
                    writer.WriteLine("y")
                ElseIf Me.menuSessionLockYautoscale.Checked Then
                    writer.WriteLine("autoy")
                Else
                    writer.WriteLine("none")
                End If
                writer.WriteLine("setapplication synchtab=" & IIf(Me.menuSessionSynchronizeTabs.Checked, "yes", "no"))
                ' Same pattern as lockrange: x, then y, then xy are tested in order, and none is
                ' written when no synch range item is checked.
                writer.Write("setapplication synchrange=")
                If Me.menuSessionSynchXRange.Checked Then
                    writer.WriteLine("x")
                ElseIf Me.menuSessionSynchYRange.Checked Then
                    writer.WriteLine("y")
                ElseIf Me.menuSessionSynchXYRange.Checked Then
                    writer.WriteLine("xy")
                Else
                    writer.WriteLine("none")
                End If
                writer.WriteLine("setapplication synchcursors=" & IIf(Me.menuSessionSynchronizeCursors.Checked, "yes", "no"))
                writer.WriteLine("setapplication autoreloaddata=" & IIf(Me.menuSessionAutoReloadChangedData.Checked, "yes", "no"))
            End If
            ' Every MDI child is cast to Child; a child of any other type makes CType throw, and
            ' the catch below reports it as a write failure.
            For i = 0 To Me.MdiChildren.Length - 1
                saveWindowToScript(CType(Me.MdiChildren(i), Child), writer, System.IO.Path.GetDirectoryName(SessionFilename))
                writer.WriteLine()
            Next
            ' The freeze state is written after all window blocks rather than with the other
            ' application options.
            If Options.ckbSaveFreezeState.Checked Then
                writer.WriteLine("setapplication freeze=" & IIf(Me.menuWindowFreeze.Checked, "yes", "no"))
            End If
            writer.Close()
        Catch ex As Exception
            MsgBox("Cannot open " & SessionFilename & " for writing!")
            SessionFilename = ""
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a script path, stores it in SessionFilename and saves; cancelling leaves
    ''' SessionFilename unchanged.
    ''' </summary>
    Private Sub menuFileSaveSessionAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileSaveSessionAs.Click
        If ActiveWindow() Is Nothing Then Exit Sub
        sfdSnapshot.Title = "Save Session to Script"
        If SessionFilename = "" Then
            sfdSnapshot.InitialDirectory = VPcurdir
        Else
            ' GetDirectoryName throws on a path with invalid characters, and the dialog then opens
            ' with no initial folder instead of failing.
            Try
                sfdSnapshot.InitialDirectory = Path.GetDirectoryName(SessionFilename)
            Catch ex As Exception
                sfdSnapshot.InitialDirectory = ""
            End Try
        End If
        sfdSnapshot.FileName = SessionFilename
        sfdSnapshot.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        sfdSnapshot.FilterIndex = 1
        If sfdSnapshot.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        SessionFilename = sfdSnapshot.FileName
        SaveSession()
    End Sub
    ''' <summary>
    ''' Exports only the active window, in the same script format and with the same encoding as
    ''' SaveSession, without touching SessionFilename.
    ''' </summary>
    Private Sub menuFileExportWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileExportWindow.Click
        If ActiveWindow() Is Nothing Then Exit Sub
        sfdSnapshot.Title = "Save Active Window to Script"
        sfdSnapshot.InitialDirectory = VPcurdir
        sfdSnapshot.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        sfdSnapshot.FilterIndex = 1
        If sfdSnapshot.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim enc As Encoding = Encoding.GetEncoding(1252) 'System default
        Dim writer As StreamWriter
        writer = New StreamWriter(sfdSnapshot.FileName, False, enc)
        ' As in SaveSession, the folder of the target script is handed to saveWindowToScript.
        saveWindowToScript(ActiveWindow(), writer, Path.GetDirectoryName(sfdSnapshot.FileName))
        writer.Close()
    End Sub
    ''' <summary>
    ''' Saves one bitmap per tab of the active window, each to the file name held by that graph's
    ''' GraphicsFile.
    ''' </summary>
    Private Sub menuFileSaveWindowGraphBitmaps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileSaveWindowGraphBitmaps.Click
        If TabControl(ActiveWindow()) IsNot Nothing Then
            Dim errorText As String
            Dim i As Integer
            Dim oneGraph As XYplot
            With TabControl(ActiveWindow()).TabPages
                For i = 0 To .Count - 1
                    ' The tab has to be selected first because the save below reads activeXYplot,
                    ' not oneGraph. A failed save shows a message and the loop carries on with the
                    ' next tab.
                    TabControl(ActiveWindow()).SelectedIndex = i
                    oneGraph = CType(.Item(i), xyPlotTab).xyGraph
                    errorText = IO.SaveActiveGraphToBitmap(activeXYplot.GraphicsFile)
                    If errorText <> "" Then MsgBox(errorText & ", please Check Graphics Filename!")
                Next
            End With
        End If
    End Sub
    Private Sub menuFileNewWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileNewWindow.Click
        addInitWindow()
    End Sub
    Private Sub menuFileCloseWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFileCloseWindow.Click
        ActiveWindow().Close()
    End Sub
#End Region
#Region "Menu Edit"
    ''' <summary>
    ''' Combines Copy and Paste: the graph is first copied into the shared copy fields, overwriting
    ''' any earlier copy, and then pasted as a new graph.
    ''' </summary>
    Private Sub menuEditDuplicateGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditDuplicateGraph.Click
        If activeXYplot() Is Nothing Then Exit Sub
        ' copyMe and copyMyProperties are called on the source with the destination as argument;
        ' paste below uses the reverse direction.
        activeXYplot.copyMe(CopyGraph)
        ActiveTab().Cursor1.copyMyProperties(CopyCursor1)
        CopyCursor1Visible = ActiveTab().Cursor1.visible
        ActiveTab().Cursor2.copyMyProperties(CopyCursor2)
        CopyCursor2Visible = ActiveTab().Cursor2.visible
        CopyGraphTitle = ActiveTab().Text
        menuEditPasteGraph.Enabled = True
        CopyGraphValid = True
        ' Holding Shift keeps the duplicate in the current window. Otherwise AddWindow(False)
        ' opens a new window and the paste goes there.
        If Not My.Computer.Keyboard.ShiftKeyDown Then AddWindow(False)
        If ActiveWindow() Is Nothing Then Exit Sub
        addGraph()
        ' Same replay sequence as menuEditPasteGraph. The title and each cursor's visibility are
        ' restored separately from their copied properties.
        CopyGraph.copyMe(activeXYplot)
        CopyCursor1.copyMyProperties(ActiveTab().Cursor1)
        ActiveTab().Cursor1.visible = CopyCursor1Visible
        CopyCursor2.copyMyProperties(ActiveTab().Cursor2)
        ActiveTab().Cursor2.visible = CopyCursor2Visible
        ActiveTab().Text = CopyGraphTitle
        RedrawSynchActiveXY(False, True, True, False)
    End Sub
    ''' <summary>
    ''' Fills the shared copy fields from the active tab and enables Paste; the graph itself is left
    ''' unchanged.
    ''' </summary>
    Private Sub menuEditCopyGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditCopyGraph.Click
        If activeXYplot() Is Nothing Then Exit Sub
        activeXYplot.copyMe(CopyGraph)
        ActiveTab().Cursor1.copyMyProperties(CopyCursor1)
        CopyCursor1Visible = ActiveTab().Cursor1.visible
        ActiveTab().Cursor2.copyMyProperties(CopyCursor2)
        CopyCursor2Visible = ActiveTab().Cursor2.visible
        CopyGraphTitle = ActiveTab().Text
        menuEditPasteGraph.Enabled = True
        CopyGraphValid = True
    End Sub
    Private Sub menuEditPasteGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditPasteGraph.Click
        ' CopyGraphValid is set only by Copy, Cut or Duplicate, so Paste does nothing until one of
        ' them has run.
        If CopyGraphValid = False Then Exit Sub
        If ActiveWindow() Is Nothing Then Exit Sub
        ' addGraph creates the tab that activeXYplot and ActiveTab refer to from here on, so the
        ' copied data lands in the new graph rather than the source.
        addGraph()
        CopyGraph.copyMe(activeXYplot)
        CopyCursor1.copyMyProperties(ActiveTab().Cursor1)
        ActiveTab().Cursor1.visible = CopyCursor1Visible
        CopyCursor2.copyMyProperties(ActiveTab().Cursor2)
        ActiveTab().Cursor2.visible = CopyCursor2Visible
        ActiveTab().Text = CopyGraphTitle
        RedrawSynchActiveXY(False, True, True, False)
    End Sub
    ''' <summary>
    ''' Copies like menuEditCopyGraph, then removes the tab and selects a neighbour.
    ''' </summary>
    Private Sub menuEditCutGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditCutGraph.Click
        If activeXYplot() Is Nothing Then Exit Sub
        activeXYplot.copyMe(CopyGraph)
        ActiveTab().Cursor1.copyMyProperties(CopyCursor1)
        CopyCursor1Visible = ActiveTab().Cursor1.visible
        ActiveTab().Cursor2.copyMyProperties(CopyCursor2)
        CopyCursor2Visible = ActiveTab().Cursor2.visible
        CopyGraphTitle = ActiveTab().Text
        ' The index is read before disposal because ActiveTab refers to a different page
        ' afterwards.
        Dim p As Integer = ActiveTabIndex()
        ' Disposed, not only removed: under Mono the removed graph still got the mouse entering it.
        ActiveTab().Dispose()
        Try
            ' The tab to the left of the removed one is selected. Example: cutting index 3 selects
            ' index 2. Cutting index 0 or 1 selects index 0, which after removing index 0 is the
            ' former second tab. Any exception while reselecting or redrawing is ignored.
            If p < 1 Then p = 1
            ActiveTabControl().SelectedIndex = p - 1
            ' Mono leaves the page hidden when the selected index stays the same.
            ActiveTabControl().SelectedTab?.Show()
            RedrawSynchActiveXY(False, False, False, False)
        Catch ex As Exception
        End Try
        menuEditPasteGraph.Enabled = True
        CopyGraphValid = True
    End Sub
    Private Sub menuEditAddGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditAddGraph.Click
        addGraph()
    End Sub

    ''' <summary>
    ''' Deletes the active tab. When the ask-before-delete option is on, the user must confirm with
    ''' OK; otherwise Sure stays True.
    ''' </summary>
    Private Sub menuEditDeleteGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditDeleteGraph.Click
        If ActiveTabControl() Is Nothing Then Exit Sub
        If ActiveTab() Is Nothing Then Exit Sub

        'ask before deleting(if option activated)
        Dim Sure As Boolean
        Sure = True

        Dim s As String = ActiveTab().Text
        If My.Forms.Options.ckbAskBeforeDeleteGraph.Checked Then
            If MessageBox.Show("Do you really want to delete " & Chr(34) & s & Chr(34) & "?", "Delete Graph", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                Sure = True
            Else
                Sure = False
            End If
        End If

        If Sure Then
            ' Same reselection rule as Cut: disposal, then index p-1 with a floor of 0. Here a
            ' failure is reported with a message box instead of being ignored.
            Dim p As Integer = ActiveTabIndex()
            ActiveTab().Dispose()
            Try
                If p < 1 Then p = 1
                ActiveTabControl().SelectedIndex = p - 1
                ActiveTabControl().SelectedTab?.Show()
                RedrawSynchActiveXY(False, False, False, False)
            Catch ex As Exception
                MsgBox("FAILED")
            End Try
        End If
        ' These refresh steps run even when the user cancelled, so the tab layout and any open
        ' property form always match the current graph.
        ActiveWindow.AdjustTabControl(False)
        If My.Forms.GraphProp.Visible Then My.Forms.GraphProp.get_all_graphdata(True, True)
        If My.Forms.CursorProp.Visible Then My.Forms.CursorProp.getValuesFromGraph()
    End Sub
    ''' <summary>
    ''' Turns the active cursor's label into a note on the active graph. It does nothing when there
    ''' is no tab or the active cursor is hidden.
    ''' </summary>
    Private Sub CreateNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditCreateNoteFromCursor.Click
        Dim oneNote As Note
        'check whether cursor is visible
        If ActiveTab() Is Nothing Then Exit Sub
        If Not ActiveTab.ActiveCursor.visible Then Exit Sub
        'create the note
        Dim noteNr As Integer = activeXYplot.NoteList.Count + 1
        oneNote = New Note With {.title = ActiveTab.ActiveCursor.name.ToUpper & "_" & noteNr.ToString, _
                                 .usecoordinates = True, _
                                 .xco = ActiveTab.ActiveCursor.x, _
                                 .yco = ActiveTab.ActiveCursor.y, _
                                 .transparent = False, _
                                 .visible = True, _
                                 .italic = False, _
                                 .showarrow = True, _
                                 .fontsize = ActiveTab.ActiveCursor.labelFontSize}
        'Set orientation according to the dot location
        Select Case ActiveTab.ActiveCursor.labelLocation
            ' Each cursor label corner maps to a fixed note orientation code: 0 to 5, 1 to 7, 2 to
            ' 1, and every other value to 3.
            Case 0 'upper left corner
                oneNote.orientation = 5
            Case 1 'upper right corner
                oneNote.orientation = 7
            Case 2 'lower left corner
                oneNote.orientation = 1
            Case Else 'lower right corner
                oneNote.orientation = 3
        End Select
        With oneNote
            ' Each enabled label part is appended in a fixed order (name, curve, sweep, sample, Y,
            ' X, slope, dY/dX, dY, dX, frequency, distance), each followed by a line break.
            If ActiveTab.ActiveCursor.showNumberInLabel Then .text = .text & ActiveTab.ActiveCursor.name & vbNewLine
            ' curveIDX is used directly as an index into CurveList.
            If ActiveTab.ActiveCursor.showCurveInLabel Then .text = .text & activeXYplot.CurveList(ActiveTab.ActiveCursor.curveIDX).title & vbNewLine
            If ActiveTab.ActiveCursor.showSweepInLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextSweep & vbNewLine
            If ActiveTab.ActiveCursor.showSampleInLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextSample & vbNewLine
            If ActiveTab.ActiveCursor.showYinLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextY & vbNewLine
            If ActiveTab.ActiveCursor.showXinLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextX & vbNewLine
            If ActiveTab.ActiveCursor.showSlopeInLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextSlope & vbNewLine
            If ActiveTab.ActiveCursor.showDYDXinLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextDYDX & vbNewLine
            If ActiveTab.ActiveCursor.showDYinLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextDY & vbNewLine
            If ActiveTab.ActiveCursor.showDXinLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextDX & vbNewLine
            If ActiveTab.ActiveCursor.showFrequencyInLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextFrequency & vbNewLine
            If ActiveTab.ActiveCursor.showDistanceInLabel Then .text = .text & ActiveTab.ActiveCursor.labelTextDistance & vbNewLine
            ' Removes the final vbNewLine. Example: "Y=1" & vbNewLine & "X=2" & vbNewLine has
            ' length 10, and Mid keeps the first 8 characters, "Y=1" & vbNewLine & "X=2".
            If .text <> "" Then .text = Mid(.text, 1, .text.Length - vbNewLine.Length) Else .text = ""
        End With
        'add the note to the list
        activeXYplot.AddNote(oneNote)
        'Redraw changes
        RedrawSynchActiveXY(False, False, False, False)
    End Sub
    ''' <summary>
    ''' Resizes the window so that the active graph's picture box reaches the size entered in the
    ''' BmpSize dialog. It adds the difference to the outer size and leaves the frame around the
    ''' picture box unchanged.
    ''' </summary>
    Private Sub menuEditBitmapSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditBitmapSize.Click
        My.Forms.BmpSize.txtWidth.Text = ActiveXYplotPicturebox().Size.Width.ToString
        My.Forms.BmpSize.txtHeight.Text = ActiveXYplotPicturebox().Size.Height.ToString
        My.Forms.BmpSize.ShowDialog()
        My.Forms.BmpSize.txtWidth.Focus()
        If My.Forms.BmpSize.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Non-numeric input is silently ignored. Example: a 600-pixel-wide picture box with 800
        ' entered makes the window 200 pixels wider.
        If IsNumeric(My.Forms.BmpSize.txtWidth.Text) And IsNumeric(My.Forms.BmpSize.txtHeight.Text) Then
            If ActiveWindow().WindowState = FormWindowState.Normal Then
                ActiveWindow().Width += CInt(My.Forms.BmpSize.txtWidth.Text) - ActiveXYplotPicturebox().Size.Width
                ActiveWindow().Height += CInt(My.Forms.BmpSize.txtHeight.Text) - ActiveXYplotPicturebox().Size.Height
            ElseIf ActiveWindow().WindowState = FormWindowState.Maximized Then
                Me.Width += CInt(My.Forms.BmpSize.txtWidth.Text) - ActiveXYplotPicturebox().Size.Width
                Me.Height += CInt(My.Forms.BmpSize.txtHeight.Text) - ActiveXYplotPicturebox().Size.Height
                If My.Forms.Options.ckbRedrawSizeChange.Checked Then RedrawXYandCursorsOfWindow(ActiveWindow(), False, False, False, False, True, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts one image of all target tabs on the clipboard, stacked top to bottom in list order.
    ''' </summary>
    Private Sub menuEditCopyBMPToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditCopyBMPToClipboard.Click
        Dim backBrush As SolidBrush
        Dim AllTabs As New List(Of xyPlotTab)
        AllTabs = GetAllTabsToChange()
        If AllTabs.Count = 0 Then Exit Sub
        Dim g As Graphics
        Dim totalWidth As Integer = 0
        Dim allBitmap As Bitmap
        Dim totalHeight As Integer = 0
        Dim oneTab As xyPlotTab
        Dim yPos As Integer
        Dim oneBitmap As Bitmap
        ' Width is the widest picture box and height is the sum of all heights. Example: 400x300
        ' and 500x200 give a 500x500 image, with the second drawn at y=300.
        For Each oneTab In AllTabs
            totalWidth = Math.Max(totalWidth, XYplotPicturebox(oneTab).Width)
            totalHeight += XYplotPicturebox(oneTab).Height
        Next
        allBitmap = New Bitmap(totalWidth, totalHeight)
        g = Graphics.FromImage(allBitmap)
        backBrush = New SolidBrush(activeXYplot.BackColor)
        ' The whole image is painted in the active graph's background colour first, so the strip
        ' to the right of narrower graphs is not left transparent.
        g.FillRectangle(backBrush, 0, 0, totalWidth, totalHeight)
        yPos = 0
        For Each oneTab In AllTabs
            oneBitmap = New Bitmap(XYplotPicturebox(oneTab).Width, XYplotPicturebox(oneTab).Height)
            IO.BitmapFromTab(oneTab, oneBitmap)
            g.DrawImage(oneBitmap, 0, yPos)
            yPos += oneBitmap.Height
        Next
        My.Computer.Clipboard.SetImage(allBitmap)
    End Sub
    ''' <summary>
    ''' Opens the rename prompt near the mouse pointer.
    ''' </summary>
    Private Sub menuEditRenameWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEditRenameWindow.Click
        If ActiveWindow() IsNot Nothing Then
            Dim pos As New Point
            pos.X = MousePosition.X - 10
            pos.Y = MousePosition.Y - 10
            Dim newName As String
            Dim screenHeight As Integer
            Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            screenHeight = Screen.PrimaryScreen.Bounds.Height
            ' The prompt is kept on the primary screen, with its top left at least 500 pixels from
            ' the right edge and 200 from the bottom. An empty entry, as from Cancel, keeps the
            ' old name.
            pos.X = Math.Max(0, pos.X)
            pos.Y = Math.Max(0, pos.Y)
            pos.X = Math.Min(screenWidth - 500, pos.X)
            pos.Y = Math.Min(screenHeight - 200, pos.Y)
            newName = InputBox("Enter new name: ", "Rename Window", ActiveWindow().Text, pos.X, pos.Y)
            If newName.Length > 0 Then
                ' Every double quote in the new name becomes a single quote.
                newName = newName.Replace("""", "'")
                ActiveWindow().Text = newName
            End If
        End If
        ' Runs even when there is no active window.
        UpdateWindowList()
    End Sub
    Private Sub WindowManagerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowManagerToolStripMenuItem.Click
        WindowManager.ShowDialog()
    End Sub
    ''' <summary>
    ''' Creates a throwaway 1x1 Child, attaches it to this MDI form, shows it, hides it and disposes
    ''' it.
    ''' </summary>
    Friend Sub UpdateWindowList()
        Dim frozen As Boolean = menuWindowFreeze.Checked
        Dim dummy As New Child
        With dummy
            ' MinimumSize is lowered first because a form clamps Width and Height to its
            ' MinimumSize, so the 1x1 size would not otherwise take effect.
            .MinimumSize = New Size(1, 1)
        End With
        dummy.Width = 1
        dummy.Height = 1
        dummy.MdiParent = Me
        dummy.Visible = True
        dummy.Visible = False
        dummy.Dispose()
        ' Disposing the dummy unchecks Freeze (Child_Closed); renaming keeps it.
        menuWindowFreeze.Checked = frozen
    End Sub
#End Region
#Region "Menu View"
    ''' <summary>
    ''' Zoom out and zoom in use mirrored formulas on the percentage F from Options. Zoom out passes
    ''' 2*(F/100-1): F=200 gives 2 and F=50 gives -1. Non-numeric text does nothing.
    ''' </summary>
    Private Sub menuViewZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewZoomOut.Click
        If activeXYplot() Is Nothing Then Exit Sub
        If Not IsNumeric(Options.cmbZoomFactor.Text) Then Exit Sub
        Dim zin As Double = 2 * ((CInt(Options.cmbZoomFactor.Text) / 100) - 1)
        ZoomByFactor(zin)
    End Sub
    Private Sub menuViewZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewZoomIn.Click
        If activeXYplot() Is Nothing Then Exit Sub
        If Not IsNumeric(Options.cmbZoomFactor.Text) Then Exit Sub
        ' Zoom in passes 2*(1-F/100)*100/F: F=200 gives -1 and F=50 gives 2, so each direction
        ' undoes the other for the same F. F=0 passes IsNumeric and then divides by zero.
        Dim zin As Double = 2 * (1 - (CInt(Options.cmbZoomFactor.Text) / 100)) / CInt(Options.cmbZoomFactor.Text) * 100
        ZoomByFactor(zin)
    End Sub
    ''' <summary>
    ''' Previous, Next and Clear work on the active graph's memory of visited areas, which LastArea,
    ''' NextArea and ResetAreaMem maintain.
    ''' </summary>
    Private Sub menuViewPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewPrevious.Click
        activeXYplot.LastArea()
        RedrawSynchActiveXY(False, False, False, False)
    End Sub
    Private Sub menuViewNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewNext.Click
        activeXYplot.NextArea()
        RedrawSynchActiveXY(False, False, False, False)
    End Sub
    Private Sub menuViewClearAreaMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewClearAreaMem.Click
        activeXYplot.ResetAreaMem()
        ' Only the previous and next buttons are refreshed here; the graph is not redrawn.
        UpdatePrevNextMarkerButtons()
    End Sub
    ''' <summary>
    ''' Autoscales x and y of every target tab.
    ''' </summary>
    Private Sub menuViewAutoscale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewAutoscale.Click
        Dim AllTabs As New List(Of xyPlotTab)
        AllTabs = GetAllTabsToChange()
        If AllTabs.Count = 0 Then Exit Sub
        'auto scale all active graphs
        For Each oneTab In AllTabs
            ' Without synchronization each tab is autoscaled and redrawn on its own. With
            ' synchronization only the cheap AutoscaleCurves step runs per tab, followed by a
            ' single synchronized redraw after the loop.
            If Not SynchWindowsEnabled Then
                RedrawXYandCursorsOfTab(oneTab, True, True, True, False, False, True, True)
            Else
                'Zeit spar algorithmus
                oneTab.xyGraph.AutoscaleCurves(True, True)
            End If
        Next
        'make all graphs of this window the same size if neccessary
        If SynchWindowsEnabled Then RedrawSynchActiveXY(True, False, False, False)
        UpdateActiveGraphMenus()
    End Sub
    ''' <summary>
    ''' Same two-way pattern as menuViewAutoscale, with only x autoscaled.
    ''' </summary>
    Private Sub menuViewAutoscaleX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewAutoscaleX.Click
        Dim AllTabs As New List(Of xyPlotTab)
        AllTabs = GetAllTabsToChange()
        If AllTabs.Count = 0 Then Exit Sub
        'auto scale x of all active graphs
        For Each oneTab In AllTabs
            If Not SynchWindowsEnabled Then
                'sync all graphs of current window
                RedrawXYandCursorsOfTab(oneTab, True, False, True, False, False, True, True)
            Else
                'sync only the given graphs
                oneTab.xyGraph.AutoscaleCurves(True, False)
            End If
        Next
        'make all graphs of this window the same size if neccessary
        If SynchWindowsEnabled Then RedrawSynchActiveXY(True, False, False, False, False, True)
        UpdateActiveGraphMenus()
    End Sub
    ''' <summary>
    ''' Same two-way pattern as menuViewAutoscale, with only y autoscaled.
    ''' </summary>
    Private Sub menuViewAutoscaleY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewAutoscaleY.Click
        Dim AllTabs As New List(Of xyPlotTab)
        AllTabs = GetAllTabsToChange()
        If AllTabs.Count = 0 Then Exit Sub
        'auto scale y of all active graphs
        For Each oneTab In AllTabs
            Dim oneGraph As XYplot = CType(oneTab.xyGraph, XYplot)
            If Not SynchWindowsEnabled Then
                'sync all graphs of current window
                RedrawXYandCursorsOfTab(oneTab, False, True, True, False, False, True, True)
            Else
                'sync only the given graphs
                oneTab.xyGraph.AutoscaleCurves(False, True)
            End If
        Next
        'make all graphs of this window the same size if neccessary
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, True, False, False, False, True)
        UpdateActiveGraphMenus()
    End Sub
    ''' <summary>
    ''' Redraws the target tabs without autoscaling them.
    ''' </summary>
    Private Sub menuViewRedrawGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewRedrawGraph.Click
        Dim AllTabs As New List(Of xyPlotTab)
        AllTabs = GetAllTabsToChange()
        If AllTabs.Count = 0 Then Exit Sub
        For Each oneTab In AllTabs
            Dim oneGraph As XYplot = CType(oneTab.xyGraph, XYplot)
            ' When synchronization is on, the loop does nothing and the single RedrawSynchActiveXY
            ' call below does all the drawing.
            If Not SynchWindowsEnabled Then
                'sync all graphs of current window
                RedrawXYandCursorsOfTab(oneTab, False, False, False, False, False, True, True)
            End If
        Next
        'make all graphs of this window the same size if neccessary
        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)
    End Sub
    ''' <summary>
    ''' The argument chooses the target: False highlights the active cursor's curve and True its
    ''' sweep.
    ''' </summary>
    Private Sub menuViewHighlightCurve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewHighlightCurve.Click
        HighlightCursorCurve(False)
    End Sub
    Private Sub menuViewHighlightSweep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewHighlightSweep.Click
        HighlightCursorCurve(True)
    End Sub
    ''' <summary>
    ''' Clears the other lock items so that menuSessionLockY is the only one checked, which
    ''' SaveSession then writes as lockrange=y.
    ''' </summary>
    Private Sub ChangeToLockYAutoscaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.menuSessionLockNone.Checked = False
        Me.menuSessionLockX.Checked = False
        Me.menuSessionLockY.Checked = True
        Me.menuSessionLockYautoscale.Checked = False
    End Sub
    ''' <summary>
    ''' The centre and zoom-to-cursor commands go through the CursorProp form, whether or not that
    ''' form is currently visible.
    ''' </summary>
    Private Sub menuViewCenterCursorX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewCenterCursorX.Click
        My.Forms.CursorProp.CenterActiveCursorX()
    End Sub
    Private Sub menuViewCenterCursorY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewCenterCursorY.Click
        My.Forms.CursorProp.CenterActiveCursorY()
    End Sub
    Private Sub menuViewZoomToCursor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewZoomToCursor.Click
        My.Forms.CursorProp.ZoomCursors()
    End Sub
    Private Sub menuViewCurvesandCursorsLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        addGraph()
    End Sub
#End Region
#Region "Menu Graph"
    ''' <summary>
    ''' Passes the request to arrangeAllMarkerTypes without first checking whether a graph is
    ''' active.
    ''' </summary>
    Private Sub menuGraphArrangeCurveMarkerTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphArrangeCurveMarkerTypes.Click
        arrangeAllMarkerTypes()
    End Sub
    ''' <summary>
    ''' Cursors can only be toggled when the active graph has at least one curve. Or evaluates both
    ''' operands, so activeXYplot is called even when ActiveTab is Nothing.
    ''' </summary>
    Private Sub ShowCursorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGraphShowCursors.Click
        If ActiveTab Is Nothing Or activeXYplot Is Nothing Then Exit Sub
        If activeXYplot.CurveList.Count < 1 Then Exit Sub
        toggleCursors()
    End Sub
    ''' <summary>
    ''' Deletes the active tab like menuEditDeleteGraph, but removes the page from TabPages instead
    ''' of disposing it and skips the Show and property-form refresh steps.
    ''' </summary>
    Private Sub DeleteGraphTabToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If ActiveTabControl() Is Nothing Then Exit Sub
        If ActiveTab() Is Nothing Then Exit Sub

        'ask before deleting(if option activated)
        Dim Sure As Boolean
        Sure = True

        Dim s As String = ActiveTab().Text
        If My.Forms.Options.ckbAskBeforeDeleteGraph.Checked Then
            If MessageBox.Show("Do you really want to delete " & Chr(34) & s & Chr(34) & "?", "Delete Graph", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                Sure = True
            Else
                Sure = False
            End If
        End If

        If Sure Then
            ' The neighbour rule is the same: index p-1, never below 0.
            Dim p As Integer = ActiveTabIndex()
            ActiveTabControl().TabPages.Remove(ActiveTab())
            Try
                If p < 1 Then p = 1
                ActiveTabControl().SelectedIndex = p - 1
                RedrawSynchActiveXY(False, False, False, False)
            Catch ex As Exception
                MsgBox("FAILED")
            End Try
        End If
    End Sub
    Private Sub menuGraphProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphProperties.Click
        My.Forms.GraphProp.Show()
        My.Forms.GraphProp.BringToFront()
    End Sub
    ''' <summary>
    ''' The cursor form is filled from the graph before it is shown, so it opens with current
    ''' values.
    ''' </summary>
    Private Sub menuGraphCursorProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGraphCursorProperties.Click
        My.Forms.CursorProp.getValuesFromGraph()
        My.Forms.CursorProp.Show()
        My.Forms.CursorProp.BringToFront()
    End Sub
    ''' <summary>
    ''' Each load command passes the request to its loader or dialog. The loading itself happens
    ''' elsewhere, and these handlers do no redrawing of their own.
    ''' </summary>
    Private Sub menuGraphLoadCurve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphLoadCurve.Click
        LoadCurve2FirstCol()
    End Sub
    Private Sub menuGraphLoadAdvanced_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphLoadAdvanced.Click
        My.Forms.AdvancedLoadCurve.ShowDialog()
    End Sub
    Private Sub menuGraphLoadMultiple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphLoadMultiple.Click
        My.Forms.LoadMultiple.ShowDialog()
    End Sub
    Private Sub MenuGraphLoadAllColumns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGraphLoadAllColumns.Click
        LoadAllColumns()
    End Sub
    ''' <summary>
    ''' Passes the request to ReloadAllCurves without first checking whether a window or graph is
    ''' active.
    ''' </summary>
    Private Sub menuGraphReloadAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGraphReloadAll.Click
        ReloadAllCurves()
    End Sub

#End Region


#End Region


End Class
