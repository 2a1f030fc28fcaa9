' Handles mouse work on the active window's XY graph picture box. This covers the right-click menu
' choice, the hover coordinate labels, dragging a cursor with snapping, and a zoom rectangle drawn
' with four thin picture boxes. MouseDown stores the anchor point and button in m_MousePoint1 and
' m_MouseButton, and MouseMove reads them. While no left button is held, MouseMove sets
' MouseOverCursor and ActiveCursorIndex, and the next drag and DoubleClick depend on those values.
' The same part of the form also prints the active plot scaled to the page margins and opens
' dropped folders, scripts and data files. Before each toolbar dropdown opens, it ticks the entry
' that matches the active plot, but only when every curve agrees.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub XYgraphPicturebox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' No hovered plot means neither the menu nor the anchor is updated, so MouseMove keeps the
        ' previous m_MouseButton.
        If ScriptExecution Then Exit Sub
        If HoverXYplot Is Nothing Then Exit Sub

        Dim ShowMenu As Boolean

        ' A right click picks menu behaviour from the option index. Index 1 shows the menu only
        ' when the pointer lies outside the plot ranges. For example, with xRange 0..10 and
        ' HoverX=12, the range test gives False, and negating it gives True.
        If e.Button = MouseButtons.Right Then
            HoverWindow.Activate()
            Select Case Options.cmbXYgraphContextMenu.SelectedIndex
                Case 0
                    'never
                    ShowMenu = False
                Case 1
                    'in Y axis 
                    ShowMenu = (HoverX >= HoverXYplot.xRangeMin And HoverX <= HoverXYplot.xRangeMax)
                    ShowMenu = ShowMenu And (HoverY >= HoverXYplot.yRangeMin And HoverY <= HoverXYplot.yRangeMax)
                    ShowMenu = Not ShowMenu
                Case Else
                    'always
                    ShowMenu = True
            End Select


        Else
            ' Any other button never shows the menu, so it always falls through to record the
            ' anchor and button.
            ShowMenu = False
        End If

        ' The strip attached here is the one the control offers for this click. Clearing it, and
        ' closing any open copy, keeps a right click inside the plot free of a menu.
        If ShowMenu Then
            XYplotPicturebox(ActiveTab(HoverWindow)).ContextMenuStrip = ctmXYgraph
        Else
            XYplotPicturebox(ActiveTab(HoverWindow)).ContextMenuStrip = Nothing
            ctmXYgraph.Close()

            ' MouseMove reads m_MousePoint1 as the zoom rectangle anchor and m_MouseButton to choose between dragging
            ' and hover tracking.
            m_MousePoint1 = e.Location
            m_MouseButton = e.Button
        End If
    End Sub


    ''' <summary>
    ''' Updates the hover labels first, then does one of three things: drags the active cursor,
    ''' stretches the zoom rectangle, or hit-tests cursors under the pointer.
    ''' </summary>
    Private Sub XYgraphPicturebox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'this procedure is only called after it is not in dragging mode

        If Not HoverXYplot Is Nothing Then
            ' Each label is 80 px plus the measured width of the suffix and unit text, so the unit
            ' never gets clipped. The height stays fixed at 17.
            Dim textsize As Size
            textsize = TextRenderer.MeasureText(HoverXYplot.Xsuffix & HoverXYplot.Xunit, lblX.Font)
            Dim lblXlng As Integer = textsize.Width
            lblX.Size = New Size(80 + lblXlng, 17)

            textsize = TextRenderer.MeasureText(HoverXYplot.Ysuffix & HoverXYplot.Yunit, lblY.Font)
            Dim lblYlng As Integer = textsize.Width
            lblY.Size = New Size(80 + lblYlng, 17)


            ' Pix2xu/Pix2yu give the values shown in the labels. Pix2x/Pix2y give HoverX/HoverY,
            ' which MouseDown compares against xRangeMin/xRangeMax and yRangeMin/yRangeMax.
            Dim xu As Double
            Dim yu As Double
            xu = HoverXYplot.Pix2xu(e.X)
            yu = HoverXYplot.Pix2yu(e.Y)

            Dim xString As String
            Dim yString As String


            HoverX = HoverXYplot.Pix2x(e.X)
            HoverY = HoverXYplot.Pix2y(e.Y)

            ' Log axes are formatted by xgrid2string/ygrid2string. Linear axes are rounded to 3
            ' decimals with parseformat and get suffix and unit appended. For example, xu=1.23456
            ' gives "1.235" followed by Xsuffix and Xunit.
            If HoverXYplot.LogX Then
                xString = HoverXYplot.xgrid2string(xu, 3)
            Else
                xString = System.Math.Round(xu, 3).ToString("f3", parseformat) & HoverXYplot.Xsuffix & HoverXYplot.Xunit
            End If

            If HoverXYplot.LogY Then
                yString = HoverXYplot.ygrid2string(yu, 3)
            Else
                yString = System.Math.Round(yu, 3).ToString("f3", parseformat) & HoverXYplot.Ysuffix & HoverXYplot.Yunit
            End If


            ' {0,-9} left-aligns the X text and pads it to at least 9 characters.
            lblX.Text = String.Format("X:{0,-9}", xString)
            lblY.Text = String.Format("Y:{0}", yString)

        End If

        ' Without an active tab, the labels are already updated but no cursor or zoom work runs,
        ' and the status strip refresh is skipped.
        If ActiveTab() Is Nothing Then Exit Sub

        'Only dragging cursor in Graph 
        If m_MouseButton = MouseButtons.Left Then

            ' MouseOverCursor was set by an earlier non-dragging move. When it is true, the left
            ' drag moves the active cursor; otherwise the drag draws a zoom rectangle.
            If ActiveTab().MouseOverCursor Then

                'drag Cursor
                Dim closestcurveidx As Integer = -1
                ' closestcurveidx=-1 and closestsweep=0 act as the "nothing found" markers tested
                ' before the cursor is changed.
                Dim closestsweep As Integer = 0
                Dim PrevSampleIdx As Integer
                Dim NextSampleIdx As Integer
                Dim tmpx As Double
                Dim tmpx1 As Double
                Dim tmpx2 As Double

                tmpx = activeXYplot().Pix2x(e.X)

                'test cursor snap options
                If ActiveTab().ActiveCursor.lockToCurve Or My.Computer.Keyboard.ShiftKeyDown Or My.Computer.Keyboard.AltKeyDown Then
                    closestcurveidx = ActiveTab().ActiveCursor.curveIDX
                End If


                ' The nearest curve and sweep are searched unless Alt is down or both locks are
                ' set. For example, with lockToSweep and lockToCurve both true, Not a Or Not b is
                ' False. In that case the cursor stays on its sweep, moves to tmpx, and its
                ' neighbour sample indices are read back.
                If Not My.Computer.Keyboard.AltKeyDown And (Not ActiveTab().ActiveCursor.lockToSweep Or Not ActiveTab().ActiveCursor.lockToCurve) Then
                    activeXYplot().ClosestCurveAndSweep(e.X, e.Y, closestcurveidx, closestsweep, PrevSampleIdx, NextSampleIdx)

                Else
                    closestsweep = ActiveTab().ActiveCursor.sweep
                    ActiveTab().ActiveCursor.MoveToXvalueInSweep(tmpx)
                    PrevSampleIdx = ActiveTab().ActiveCursor.curveSamplePrevious
                    NextSampleIdx = ActiveTab().ActiveCursor.curveSampleNext
                End If


                ' The cursor changes only when a curve index of 0 or more and a nonzero sweep came
                ' back.
                If Not (closestcurveidx < 0 Or closestsweep = 0) Then
                    With ActiveTab().ActiveCursor
                        .curveIDX = closestcurveidx
                        .sweep = closestsweep
                        .curveSamplePrevious = PrevSampleIdx
                        .curveSampleNext = NextSampleIdx

                        ' tmpx is clamped between the x values of the two neighbour samples. For
                        ' example, with samples at x=2 and x=5, a mouse at 7 gives tmpx=5 and a
                        ' mouse at 1 gives tmpx=2.
                        tmpx1 = Min(activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x, activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x)
                        tmpx2 = Max(activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x, activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x)
                        tmpx = Min(tmpx, tmpx2)
                        tmpx = Max(tmpx, tmpx1)
                        ' On a log axis, when exactly one neighbour is nonpositive, tmpx is pinned
                        ' to the x of the positive neighbour so the cursor never sits where the
                        ' log scale cannot place it.
                        If activeXYplot().LogX Then
                            'make sure tmpx does not become negative
                            If activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x > 0 And activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x <= 0 Then tmpx = activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x
                            If activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x <= 0 And activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x > 0 Then tmpx = activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x
                        End If

                        If activeXYplot().LogY Then
                            'make sure tmpx does not become negative
                            If activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).y > 0 And activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).y <= 0 Then tmpx = activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x
                            If activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).y <= 0 And activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).y > 0 Then tmpx = activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x
                        End If

                        'rare situation of no place for the cursor...
                        If (Not activeXYplot().LogX Or activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).x > 0 Or activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).x > 0) AndAlso
                           (Not activeXYplot().LogY Or activeXYplot().CurveList(closestcurveidx).data(PrevSampleIdx).y > 0 Or activeXYplot().CurveList(closestcurveidx).data(NextSampleIdx).y > 0) Then
                            .x = tmpx
                            .y = activeXYplot().ipolYofSweepIndices(tmpx, activeXYplot().CurveList(closestcurveidx), closestsweep, PrevSampleIdx, NextSampleIdx)
                        End If


                        ' Ctrl, snaptosamples, or a curve with no connecting lines makes the
                        ' cursor jump from the interpolated point to the nearest real sample.
                        If My.Computer.Keyboard.CtrlKeyDown Or .snaptosamples Or activeXYplot().CurveList(closestcurveidx).connect = connectstyles.none Then
                            .MoveToClosestSample()
                        End If

                    End With

                    ' After the move, the cursor overlays are updated, the properties window is
                    ' reloaded if it is visible, and the plot and the cursor's H, V and L picture
                    ' boxes are repainted.
                    UpdateCursors(ActiveTab())

                    If CursorProp.Visible Then
                        CursorProp.getValuesFromGraph()
                        CursorProp.Refresh()
                    End If

                    ActiveXYplotPicturebox().Refresh()
                    ActiveTab().ActiveCursor.picboxH.Refresh()
                    ActiveTab().ActiveCursor.picboxV.Refresh()
                    ActiveTab().ActiveCursor.picboxL.Refresh()
                End If


            Else
                'Zooming with mouse down while moving to final location
                'resizing with lines -------------------------------------------------------------
                Dim xp1 As Integer = Min(m_MousePoint1.X, e.X)
                ' Min/Max keep the widths positive when dragging left or up. For example,
                ' m_MousePoint1.X=100 and e.X=40 give xp1=40 and width 60.
                Dim xp2 As Integer = Max(m_MousePoint1.X, e.X)

                ' The four 1-pixel boxes form the rectangle. Xh1 and Xv1 sit at the anchor's Y and
                ' X, and Xh2 and Xv2 sit at the current pointer's Y and X.
                ActiveXh1Picturebox().Location = New Point(xp1, m_MousePoint1.Y)
                ActiveXh1Picturebox().Size = New Size(xp2 - xp1, 1)
                ActiveXh1Picturebox().Visible = True

                Dim yp1 As Integer = Min(m_MousePoint1.Y, e.Y)
                Dim yp2 As Integer = Max(m_MousePoint1.Y, e.Y)

                ActiveXv1Picturebox().Location = New Point(m_MousePoint1.X, yp1)
                ActiveXv1Picturebox().Size = New Size(1, yp2 - yp1)
                ActiveXv1Picturebox().Visible = True

                ActiveXh2Picturebox().Location = New Point(xp1, e.Y)
                ActiveXh2Picturebox().Size = New Size(xp2 - xp1, 1)
                ActiveXh2Picturebox().Visible = True

                ActiveXv2Picturebox().Location = New Point(e.X, yp1)
                ActiveXv2Picturebox().Size = New Size(1, yp2 - yp1)
                ActiveXv2Picturebox().Visible = True


                ' Repainting the plot first and then each line box keeps the lines drawn on top of
                ' the refreshed graph.
                ActiveXYplotPicturebox().Refresh()
                ActiveXh1Picturebox().Refresh()
                ActiveXv1Picturebox().Refresh()
                ActiveXh2Picturebox().Refresh()
                ActiveXv2Picturebox().Refresh()

            End If

        Else
            ' The hit test uses squared pixel distances to each visible cursor, and a hidden
            ' cursor gets 999999999 so it can never win. The limit of 36 means within 6 px, and
            ' ties go to cursor 1. For example, offsets of 3 and 4 give 9+16=25, which activates
            ' cursor 1 if dx2 is at least 25.
            With ActiveTab()

                Dim dx1 As Integer
                Dim dx2 As Integer

                If .Cursor1.visible Then
                    dx1 = (e.X - .Cursor1.xpix) * (e.X - .Cursor1.xpix)
                    dx1 = dx1 + (e.Y - .Cursor1.ypix) * (e.Y - .Cursor1.ypix)
                Else
                    dx1 = 999999999
                End If

                If .Cursor2.visible Then
                    dx2 = (e.X - .Cursor2.xpix) * (e.X - .Cursor2.xpix)
                    dx2 = dx2 + (e.Y - .Cursor2.ypix) * (e.Y - .Cursor2.ypix)
                Else
                    dx2 = 999999999
                End If

                If dx1 <= dx2 And dx1 <= 36 Then
                    .ActiveCursorIndex = 1
                    .MouseOverCursor = True

                ElseIf dx2 <= 36 Then
                    .ActiveCursorIndex = 2
                    .MouseOverCursor = True

                Else
                    .MouseOverCursor = False
                End If

                ' Every hover move clears MouseOverField to -1.
                .MouseOverField = -1

                ' The arrow pointer marks a grabbable cursor, and the cross marks the zoom area.
                If .MouseOverCursor Then
                    ActiveXYplotPicturebox().Cursor = Cursors.Arrow
                Else
                    ActiveXYplotPicturebox().Cursor = Cursors.Cross
                End If

            End With
        End If

        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the MouseOverCursor state left by the last hover move. A left double-click on a cursor
    ''' opens the cursor properties, switching to tab 1 when the smart-select option is on. Anywhere
    ''' else it triggers the graph properties menu item.
    ''' </summary>
    Private Sub XYgraphPicturebox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ActiveTab() Is Nothing Then Exit Sub
        If e.Button = MouseButtons.Left Then
            With ActiveTab()
                If .MouseOverCursor Then
                    CursorProp.getValuesFromGraph()
                    If Options.ckbSmartSelectCursorPropertiesTab.Checked Then
                        CursorProp.TabControlCursorAction.SelectedIndex = 1
                    End If
                    CursorProp.Show()
                    CursorProp.BringToFront()
                Else
                    menuGraphProperties.PerformClick()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Draws the active plot at the margin's top-left, scaled by the smaller of the width and
    ''' height ratios so the aspect ratio holds. For example, a 650x900 margin area and a 1300x600
    ''' image give percW=0.5 and percH=1.5, so the plot prints at 650x300.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If ActiveXYplotPicturebox() Is Nothing Then Exit Sub

        Dim PrintFont As New System.Drawing.Font("Arial", 30)

        ' Split the size to fit on the page.
        Dim marginX As Single = e.MarginBounds.Left
        Dim marginY As Single = e.MarginBounds.Top
        ' Right and Bottom are absolute coordinates, so the printable width and height are these
        ' values minus marginX and marginY.
        Dim marginWidth As Single = e.MarginBounds.Right
        Dim marginHeight As Single = e.MarginBounds.Bottom

        Dim imgWidth As Double = ActiveXYplotPicturebox().Image.Width
        Dim imgHeight As Double = ActiveXYplotPicturebox().Image.Height

        Dim percW As Double = (marginWidth - marginX) / imgWidth
        Dim percH As Double = (marginHeight - marginY) / imgHeight

        Dim perc As Double = Min(percW, percH)

        ' The bitmap is filled at the picture box's size by BitmapFromActiveXYplot, then stretched
        ' to the scaled image size and disposed after drawing.
        Dim s As New System.Drawing.Bitmap(ActiveXYplotPicturebox().Width, ActiveXYplotPicturebox().Height)
        BitmapFromActiveXYplot(s)
        e.Graphics.DrawImage(s, marginX, marginY, CSng(perc * imgWidth), CSng(perc * imgHeight))
        s.Dispose()
        PrintFont.Dispose()

    End Sub

    ''' <summary>
    ''' Only file-list drops are opened, and they are passed on as the array of dropped paths.
    ''' </summary>
    Private Sub Main_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim MyFiles() As String
            ' Assign the files to an array.
            MyFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            OpenDropFiles(MyFiles)

        End If
    End Sub

    ''' <summary>
    ''' The first path decides the mode. A folder becomes the current directory and the other paths
    ''' are ignored. A .vps file goes to the script dialog and the other paths are ignored.
    ''' Otherwise a new window is made and every non-.vps path is loaded into it.
    ''' </summary>
    Private Sub OpenDropFiles(ByVal MyFiles As String())
        Dim dinfo As DirectoryInfo = New DirectoryInfo(MyFiles(0))

        If dinfo.Exists Then
            'Project Directory
            VPcurdir = MyFiles(0)
            Me.Activate()
            MsgBox("New Current Directory: " & VPcurdir)
        Else

            'it's not a directory, it's a file
            If System.IO.Path.GetExtension(MyFiles(0)) = ".vps" Then
                'Script/settings file has been dropped
                If MdiChildren.Length > 0 And Options.ckbAskBeforeLoadNew.Checked Then
                    Me.BringToFront()
                    If MessageBox.Show("Do you want to close all windows and start a new session? ", "New Session",
                                       MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If

                ' The current directory is set to the script's folder before the dialog starts.
                VPcurdir = Path.GetDirectoryName(MyFiles(0))
                ScriptExecutionDialog.ScriptFile = MyFiles(0)
                ScriptExecutionDialog.Show(Me)

            Else
                ' addInitWindow makes the window that ActiveWindow() returns below. Each window
                ' setting is applied only when both of its text fields parse as numbers.
                addInitWindow()

                'try to relocate window and change size
                If IsNumeric(Options.txtWindowX.Text) And IsNumeric(Options.txtWindowY.Text) Then
                    ActiveWindow().Location = New Point(CInt(Options.txtWindowX.Text), CInt(Options.txtWindowY.Text))
                End If
                If IsNumeric(Options.txtWindowWidth.Text) And IsNumeric(Options.txtWindowHeight.Text) Then
                    ActiveWindow().Width = CInt(Options.txtWindowWidth.Text)
                    ActiveWindow().Height = CInt(Options.txtWindowHeight.Text)
                End If

                'overrule default inital size
                If Options.ckbInitialWindow.Checked And MdiChildren.Length = 1 Then
                    If Options.ckbMaximize.Checked Then
                        ActiveWindow().WindowState = FormWindowState.Maximized
                    End If
                End If

                Dim MyFile As String
                ' .vps files mixed in with data files are skipped. Each remaining file loads
                ' either all its columns or a single curve, depending on the option.
                For Each MyFile In MyFiles
                    If System.IO.Path.GetExtension(MyFile) = ".vps" Then Continue For
                    If Options.ckbDandDallColumns.Checked Then
                        Call LoadAllColumns(MyFile)
                    Else
                        Call LoadCurve(MyFile)
                    End If
                Next

                ' An open graph properties window is reloaded so it lists the newly loaded curves.
                If GraphProp.Visible Then
                    GraphProp.get_all_graphdata(True, True)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Text and file-list drags get the Copy effect. Any other data gets None, so the form does not
    ''' accept that drop.
    ''' </summary>
    Private Sub Main_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If _
            e.Data.GetDataPresent(DataFormats.Text) Or
            e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Every item is unticked first. Each curve's linewidth is then compared with the first, and
    ''' any mismatch sets -1, which matches no Case, so nothing stays ticked. For example, widths
    ''' 2,2,3 give -1. An empty curve list leaves 0, which also ticks nothing.
    ''' </summary>
    Private Sub butLineWidth_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLineWidth.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butLineWidth.DropDownItems
            item.Checked = False
        Next
        If activeXYplot() Is Nothing Then Exit Sub

        Dim idx1 As Integer = activeXYplot().CurveList.Count - 1
        Dim widthstate As Integer
        Dim widthmem As Integer

        For k As Integer = 0 To idx1
            widthstate = activeXYplot().CurveList(k).linewidth

            If k = 0 Then
                widthmem = widthstate
            Else
                If widthstate <> widthmem Then widthmem = -1
            End If
        Next

        Select Case widthmem
            Case 1
                butLineWidth1.Checked = True
            Case 2
                butLineWidth2.Checked = True
            Case 3
                butLineWidth3.Checked = True
            Case 4
                butLineWidth4.Checked = True
            Case 5
                butLineWidth5.Checked = True
            Case 6
                butLineWidth6.Checked = True
            Case 7
                butLineWidth7.Checked = True
            Case 8
                butLineWidth8.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Same agreement test on the connect style, with -1 meaning mixed. With no curves the loop
    ''' never runs and 0 remains, so the None item gets ticked.
    ''' </summary>
    Private Sub butConnectStyle_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butConnectStyle.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butConnectStyle.DropDownItems
            item.Checked = False
        Next

        If activeXYplot() Is Nothing Then Exit Sub

        Dim idx1 As Integer = activeXYplot().CurveList.Count - 1
        Dim connectstate As Integer
        Dim connectmem As Integer

        For k As Integer = 0 To idx1
            connectstate = activeXYplot().CurveList(k).connect

            If k = 0 Then
                connectmem = connectstate
            Else
                If connectstate <> connectmem Then connectmem = -1
            End If
        Next

        Select Case connectmem
            Case 0
                butConnectStyleNone.Checked = True
            Case 1
                butConnectStyleLinear.Checked = True
            Case 2
                butConnectStyleStepFirst.Checked = True
            Case 3
                butConnectStyleStepMiddle.Checked = True
            Case 4
                butConnectStyleStepSecond.Checked = True
            Case 5
                butConnectStyleHistogramLine.Checked = True
            Case 6
                butConnectStyleHistogramHalf.Checked = True
            Case 7
                butConnectStyleHistogramFull.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Same agreement test on marker size. An empty curve list leaves 0 and ticks butMarkSize0.
    ''' </summary>
    Private Sub butMarkSize_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butMarkSize.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butMarkSize.DropDownItems
            item.Checked = False
        Next

        If activeXYplot() Is Nothing Then Exit Sub

        Dim idx1 As Integer = activeXYplot().CurveList.Count - 1
        Dim sizestate As Integer
        Dim sizemem As Integer

        For k As Integer = 0 To idx1
            sizestate = activeXYplot().CurveList(k).marksize

            If k = 0 Then
                sizemem = sizestate
            Else
                If sizestate <> sizemem Then sizemem = -1
            End If
        Next

        Select Case sizemem
            Case 0
                butMarkSize0.Checked = True
            Case 1
                butMarkSize1.Checked = True
            Case 2
                butMarkSize2.Checked = True
            Case 3
                butMarkSize3.Checked = True
            Case 4
                butMarkSize4.Checked = True
            Case 5
                butMarkSize5.Checked = True
            Case 6
                butMarkSize6.Checked = True
            Case 7
                butMarkSize7.Checked = True
            Case 8
                butMarkSize8.Checked = True
        End Select

    End Sub

    Private Sub butMarkType_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butMarkType.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        ' A list entry that is not a ToolStripMenuItem raises a cast error that is caught here.
        ' That ends the unticking loop early, but the rest of the method still runs.
        Try
            For Each item In butMarkType.DropDownItems
                item.Checked = False
            Next
        Catch ex As Exception
        End Try

        If activeXYplot() Is Nothing Then Exit Sub

        Dim idx1 As Integer = activeXYplot().CurveList.Count - 1
        ' typemem tracks the marker type. typemem2 encodes transparency as 0 for all opaque, 1 for
        ' all transparent and -1 for mixed.
        Dim typestate As Integer, typestate2 As Boolean
        Dim typemem As Integer, typemem2 As Integer

        For k As Integer = 0 To idx1
            typestate = activeXYplot().CurveList(k).marktype
            typestate2 = activeXYplot().CurveList(k).transpmarker

            If k = 0 Then
                typemem = typestate
                If typestate2 Then typemem2 = 1 Else typemem2 = 0
            Else
                If typestate <> typemem Then typemem = -1
                ' A curve disagreeing with a remembered 0 or 1 sets -1. Once -1 is set, neither
                ' clause can match again, so the mixed state sticks. For example, True, True,
                ' False gives 1, 1, -1.
                If (typestate2 And typemem2 = 0) Or (Not typestate2 And typemem2 = 1) Then typemem2 = -1
            End If
        Next

        Select Case typemem
            Case 0
                butMarkType0.Checked = True
            Case 1
                butMarkType1.Checked = True
            Case 2
                butMarkType2.Checked = True
            Case 3
                butMarkType3.Checked = True
            Case 4
                butMarkType4.Checked = True
            Case 5
                butMarkType5.Checked = True
            Case 6
                butMarkType6.Checked = True
            Case 7
                butMarkType7.Checked = True
            Case 8
                butMarkType8.Checked = True
            Case 9
                butMarkType9.Checked = True
            Case 10
                butMarkType10.Checked = True
            Case 11
                butMarkType11.Checked = True
            Case 12
                butMarkType12.Checked = True
            Case 13
                butMarkType13.Checked = True
            Case 14
                butMarkType14.Checked = True
            Case 15
                butMarkType15.Checked = True
            Case 16
                butMarkType16.Checked = True
            Case 17
                butMarkType17.Checked = True
        End Select

        'setting checked condition and image on "transparent marker"
        Select Case typemem2
            Case 0
                butMarkTransparent.Image = Nothing
                butMarkTransparent.Checked = False
            Case 1
                butMarkTransparent.Image = Nothing
                butMarkTransparent.Checked = True
            ' In the mixed state the item is unchecked and shows a gray 8x8 square in a 16x16
            ' bitmap. The previous image is disposed only after the new one is assigned, so
            ' repeated openings do not pile up bitmaps.
            Case Else
                butMarkTransparent.Checked = False
                Dim s = New Bitmap(16, 16)
                Dim g As Graphics = Graphics.FromImage(s)
                Dim b = New SolidBrush(Color.Gray)
                g.FillRectangle(b, 4, 4, 8, 8)
                g.Dispose()
                b.Dispose()
                Dim oldImage As Image = butMarkTransparent.Image
                butMarkTransparent.Image = s
                If oldImage IsNot Nothing Then oldImage.Dispose()
        End Select


    End Sub

    ''' <summary>
    ''' Unlike the curve menus, this reads plot-wide font sizes rather than looping over curves.
    ''' </summary>
    Private Sub butFontSize_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFontSize.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butFontSize.DropDownItems
            item.Checked = False
        Next

        If activeXYplot() Is Nothing Then Exit Sub

        Dim fontmem As Integer

        fontmem = activeXYplot().LabelFontSize

        ' A size is ticked only when Label, Legend and Grid sizes are equal and axissize(fontmem) equals
        ' HeadFontSize.
        If fontmem <> activeXYplot().LegendFontSize Then fontmem = -1
        If fontmem <> activeXYplot().GridFontSize Then fontmem = -1
        If axissize(fontmem) <> activeXYplot().HeadFontSize Then fontmem = -1


        ' Only the listed sizes have items, so a shared size such as 13, or -1 for disagreement,
        ' leaves every entry unticked.
        Select Case fontmem
            Case 6
                butFontSize6.Checked = True
            Case 7
                butFontSize7.Checked = True
            Case 8
                butFontSize8.Checked = True
            Case 9
                butFontSize9.Checked = True
            Case 10
                butFontSize10.Checked = True
            Case 11
                butFontSize11.Checked = True
            Case 12
                butFontSize12.Checked = True
            Case 14
                butFontSize14.Checked = True
            Case 16
                butFontSize16.Checked = True
            Case 18
                butFontSize18.Checked = True
            Case 20
                butFontSize20.Checked = True
            Case 24
                butFontSize24.Checked = True
            Case 30
                butFontSize30.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' LegendColumns is read directly, and values outside 1..8 tick nothing.
    ''' </summary>
    Private Sub butLegendCol_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLegendCol.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butLegendCol.DropDownItems
            item.Checked = False
        Next

        If activeXYplot() Is Nothing Then Exit Sub

        Dim colstate As Integer

        colstate = activeXYplot().LegendColumns

        Select Case colstate
            Case 1
                butLegendCol1.Checked = True
            Case 2
                butLegendCol2.Checked = True
            Case 3
                butLegendCol3.Checked = True
            Case 4
                butLegendCol4.Checked = True
            Case 5
                butLegendCol5.Checked = True
            Case 6
                butLegendCol6.Checked = True
            Case 7
                butLegendCol7.Checked = True
            Case 8
                butLegendCol8.Checked = True
        End Select


    End Sub

    Private Sub butLegendPos_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLegendPos.DropDownOpening
        Dim item As System.Windows.Forms.ToolStripMenuItem
        For Each item In butLegendPos.DropDownItems
            item.Checked = False
        Next

        If activeXYplot() Is Nothing Then Exit Sub

        Dim colstate As Integer

        colstate = activeXYplot().LegendPosition

        ' A disabled legend ticks only the Off item, whatever LegendPosition holds. Otherwise
        ' positions 1 to 13 each tick their own item.
        If Not activeXYplot().EnableLegend Then
            butLegendOff.Checked = True
            Exit Sub
        End If

        Select Case colstate
            Case 1
                butLegendLeftTop.Checked = True
            Case 2
                butLegendMiddleTop.Checked = True
            Case 3
                butLegendRightTop.Checked = True
            Case 4
                butLegendRightCenter.Checked = True
            Case 5
                butLegendRightBottom.Checked = True
            Case 6
                butLegendMiddleBottom.Checked = True
            Case 7
                butLegendLeftBottom.Checked = True
            Case 8
                butLegendLeftCenter.Checked = True
            Case 9
                butLegendMiddleCenter.Checked = True
            Case 10
                butLegendAbove.Checked = True
            Case 11
                butLegendBeyond.Checked = True
            Case 12
                butLegendBelow.Checked = True
            Case 13
                butLegendBefore.Checked = True
        End Select

    End Sub

End Class
