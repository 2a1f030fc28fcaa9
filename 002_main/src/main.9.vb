' This partial class of the main MDI form shows toolbar buttons according to option checkboxes and
' redraws the two curve cursors, their status-strip icons and their labels. It also finds the
' active child window, tab, plot picturebox and XYplot, and holds the session and graph file menu
' handlers. Nearly every lookup helper relies on ActiveTabIndex, which returns -1 when there is no
' active window or that window has no tabs, so callers get Nothing. UpdateCursors(tab) clamps the
' cursor curve indices, moves the cursors to tracked or synchronized x values, and refreshes the
' status strip only for the active tab. It then draws crosshairs and labels and, when cursor
' synchronization is on, runs again for the selected tab of every other child window. The open,
' reload and new handlers empty the session by closing MdiChildren(0) once per window counted at
' the start.
Option Explicit On
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports Microsoft.VisualBasic

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Windows management"

    ''' <summary>
    ''' Each toolbar button is shown only when its matching checkbox on the Options form is checked.
    ''' A separator is shown when at least one button of its group is visible, so hiding a whole
    ''' group leaves no stray separator.
    ''' </summary>
    Public Sub UpdateToolbarVisibility()
        butOpenSession.Visible = Options.ckbButLoadScript.Checked
        butSave.Visible = Options.ckbButSaveScript.Checked
        tstSep1.Visible = butOpenSession.Visible Or butSave.Visible

        butNewWindow.Visible = Options.ckbButNewWindow.Checked
        butCloseWindow.Visible = Options.ckbButCloseWindow.Checked
        tstSep2.Visible = butNewWindow.Visible Or butCloseWindow.Visible

        butAddGraph.Visible = Options.ckbButAddGraph.Checked
        butDeleteGraph.Visible = Options.ckbButDeleteGraph.Checked
        butGraphLeft.Visible = Options.ckbButGraphLeft.Checked
        butGraphRight.Visible = Options.ckbButGraphRight.Checked
        tstSep3.Visible = butAddGraph.Visible Or butDeleteGraph.Visible Or butGraphLeft.Visible Or butGraphRight.Visible


        butAutoscale.Visible = Options.ckbButAutoscale.Checked
        butZoomOut.Visible = Options.ckbButZoomOut.Checked
        butZoomIn.Visible = Options.ckbButZoomIn.Checked
        butPrevious.Visible = Options.ckbButPrevious.Checked
        butNext.Visible = Options.ckbButNext.Checked
        butRedraw.Visible = Options.ckbButRedraw.Checked
        tstSep4.Visible = butAutoscale.Visible Or butZoomOut.Visible Or butZoomIn.Visible Or butPrevious.Visible Or butNext.Visible Or butRedraw.Visible Or butRedraw.Visible


        butCopyToClipboard.Visible = Options.ckbButCopy.Checked
        butSaveGraphBitmap.Visible = Options.ckbButSaveBitmap.Checked
        butPrintGraph.Visible = Options.ckbButPrint.Checked
        tstSep5.Visible = butCopyToClipboard.Visible Or butSaveGraphBitmap.Visible Or butPrintGraph.Visible

        ' The formatting and curve buttons below have no separator of their own, so their
        ' visibility never affects one.
        butLineWidth.Visible = Options.ckbButLineWidth.Checked
        butConnectStyle.Visible = Options.ckbButConnectStyle.Checked
        butMarkSize.Visible = Options.ckbButMarkSize.Checked
        butMarkType.Visible = Options.ckbButMarkType.Checked
        butLegendPos.Visible = Options.ckbButLegendPos.Checked
        butLegendCol.Visible = Options.ckbButLegendCol.Checked
        butFontSize.Visible = Options.ckbButFontSize.Checked
        ' The appearance button follows the grid checkbox, not a checkbox of its own name.
        butGraphAppearance.Visible = Options.ckbButGrid.Checked

        butLoadCurve.Visible = Options.ckbButLoadCurve.Checked
        butShowCurves.Visible = Options.ckbButShowCurves.Checked
        butShowNotes.Visible = Options.ckbButShowNotes.Checked
        butToggleCursors.Visible = Options.ckbButCurveCursors.Checked
    End Sub

    ''' <summary>
    ''' Redraws the cursors of the active tab and does nothing without one. The final Refresh pushes
    ''' the plot picturebox to the screen after the overload below has updated the crosshairs and
    ''' labels.
    ''' </summary>
    Public Sub UpdateCursors()

        If Me.ActiveTab Is Nothing Then Exit Sub
        Call UpdateCursors(Me.ActiveTab)
        Me.ActiveXYplotPicturebox.Refresh() ' puts BMP picturebox onto screen

    End Sub

    ''' <summary>
    ''' Updates one tab's cursors in a fixed order: clamp indices, move to tracked or synchronized
    ''' x, update the status strip (active tab only), draw crosshairs and labels, refresh the plot,
    ''' then fan out to other windows. Passing Nothing reaches the status strip section only when
    ''' the active tab is also Nothing, and there the cursor readouts are hidden.
    ''' </summary>
    Friend Sub UpdateCursors(ByVal CursorTab As xyPlotTab)

        ' Keeps the curve indices of the cursors within the curve list
        If CursorTab IsNot Nothing AndAlso CursorTab.xyGraph IsNot Nothing Then
            ' Clamping takes two steps, first to at least 0 and then to at most Count - 1. With 3
            ' curves and curveIDX 5 the index becomes 2. With an empty list Count - 1 is -1, so
            ' the index ends at -1, and the empty-list branch further down hides both cursors
            ' before the index is used.
            CursorTab.Cursor1.curveIDX = Math.Max(0, CursorTab.Cursor1.curveIDX)
            CursorTab.Cursor2.curveIDX = Math.Max(0, CursorTab.Cursor2.curveIDX)
            CursorTab.Cursor1.curveIDX = Math.Min(CursorTab.Cursor1.XYgraph.CurveList.Count - 1, CursorTab.Cursor1.curveIDX)
            CursorTab.Cursor2.curveIDX = Math.Min(CursorTab.Cursor2.XYgraph.CurveList.Count - 1, CursorTab.Cursor2.curveIDX)
        End If

        ' move the cursors to the tracked x values
        If CursorTab IsNot Nothing Then
            With CursorTab
                ' When the active cursor tracks, both cursors are moved to its x value within the
                ' sweep, so they share one abscissa.
                If .ActiveCursor.trackCursors Then
                    .Cursor1.MoveToXvalueInSweep(.ActiveCursor.x)
                    .Cursor2.MoveToXvalueInSweep(.ActiveCursor.x)
                End If
                ' For a tab other than the active one, with session synchronization checked, each
                ' cursor takes the x of the matching cursor in the active tab. A hidden cursor in
                ' the active tab leaves this tab's cursor where it is.
                If Not CursorTab Is Me.ActiveTab() And menuSessionSynchronizeCursors.Checked Then
                    If Me.ActiveTab().Cursor1.visible Then .Cursor1.MoveToXvalueInSweep(Me.ActiveTab().Cursor1.x)
                    If Me.ActiveTab().Cursor2.visible Then .Cursor2.MoveToXvalueInSweep(Me.ActiveTab().Cursor2.x)
                End If
            End With
            ' If any coordinate of either cursor is NaN, the method returns before the status
            ' strip, labels, picturebox or other windows are touched, so the previous display
            ' stays.
            If Double.IsNaN(CursorTab.Cursor1.x) Then Exit Sub
            If Double.IsNaN(CursorTab.Cursor1.y) Then Exit Sub
            If Double.IsNaN(CursorTab.Cursor2.x) Then Exit Sub
            If Double.IsNaN(CursorTab.Cursor2.y) Then Exit Sub
        End If

        ''''''''''''''''''''''''''''''''''''''''
        ' update status strip of main window
        ''''''''''''''''''''''''''''''''''''''''

        If CursorTab Is Me.ActiveTab Then

            ' The cursor readouts are shown only when the tab exists, has at least one curve, and
            ' has at least one of its two cursors visible.
            Dim ShowCursors As Boolean

            ShowCursors = True
            If CursorTab Is Nothing OrElse CursorTab.xyGraph.CurveList Is Nothing OrElse CursorTab.xyGraph.CurveList.Count = 0 Then
                ShowCursors = False
            ElseIf Not CursorTab.Cursor1.visible And Not CursorTab.Cursor2.visible Then
                ShowCursors = False
            End If

            If ShowCursors Then
                ' https://msdn.microsoft.com/en-us/library/zf6e82ab(v=vs.80).aspx

                Dim temporaryBitmap As New Bitmap(1, 1)
                ' The 1x1 bitmap exists only to supply a Graphics object for MeasureString. It is
                ' disposed after both cursors are handled.
                Dim temporaryGraphics As Graphics = Graphics.FromImage(temporaryBitmap)
                Dim cursorIcon As Bitmap
                Dim pn As Pen

                With CursorTab

                    ' remark: functions DrawLine and DrawEllipse come from: https://msdn.microsoft.com/en-us/library/37t8x188(v=vs.80).aspx

                    ' ==================
                    ' for  cursor 1
                    ' ==================

                    .Cursor1.setCursorColor()

                    ' Each cursor gets a 19x19 icon: a cross of two 2-pixel lines through the
                    ' centre (10,10), plus a circle when this cursor is the active one. The colour
                    ' is the BackColor of the cursor's horizontal picturebox, and white is drawn
                    ' as black instead.
                    cursorIcon = New Bitmap(19, 19)
                    Dim cursorGraphics As Graphics = Graphics.FromImage(cursorIcon)

                    If .Cursor1.picboxH.BackColor = Color.White Then
                        pn = New Pen(Color.Black)
                    Else
                        pn = New Pen(.Cursor1.picboxH.BackColor)
                    End If
                    pn.Width = 2
                    ' Draw lines to screen.
                    cursorGraphics.DrawLine(pn, 2, 10, 18, 10)
                    cursorGraphics.DrawLine(pn, 10, 2, 10, 18)

                    ' identify which is the active cursor
                    If .Cursor1.XYtab.ActiveCursor Is .Cursor1 Then
                        ' Draw ellipses to screen
                        cursorGraphics.DrawEllipse(pn, 4, 4, 11, 11)
                    End If

                    ' The old icon is disposed before the new one is assigned, so repeated updates
                    ' don't pile up bitmaps. From here on the label owns the new icon.
                    If lblCursor1Cross.Image IsNot Nothing Then lblCursor1Cross.Image.Dispose()
                    lblCursor1Cross.Image = cursorIcon
                    cursorGraphics.Dispose()
                    pn.Dispose()

                    ' update cursor 1 texts
                    If .Cursor1.visible Then
                        ' The status texts are computed with the other cursor passed as the second
                        ' argument. The crosshairs are drawn here and again in the all-windows
                        ' section below.
                        DrawcursorCrosshairs(.Cursor1, CursorTab)
                        CursorXY_setStatusTextAndLabels(.Cursor1, .Cursor2, CursorTab.xyGraph)
                        lblCursor1x.Text = .Cursor1.statusTextX
                        lblCursor1y.Text = .Cursor1.statusTextY
                        ' The label widths follow the measured text but never go below 80 pixels,
                        ' and the y label gets 4 extra pixels. For example, a text measuring 95.6
                        ' wide gives CInt 96, so the x label is 96 and the y label is 100. A text
                        ' measuring 50 gives 80 for both.
                        lblCursor1x.Width = Math.Max(CInt(temporaryGraphics.MeasureString(lblCursor1x.Text, lblCursor1x.Font).Width), 80)
                        lblCursor1y.Width = Math.Max(CInt(temporaryGraphics.MeasureString(lblCursor1y.Text, lblCursor1y.Font).Width) + 4, 80)
                    Else
                        ' A hidden cursor clears its texts, but the labels stay visible as long as
                        ' ShowCursors is true.
                        lblCursor1x.Text = ""
                        lblCursor1y.Text = ""
                    End If


                    ' ==================
                    ' for  cursor Background
                    ' ==================

                    .Cursor2.setCursorColor()

                    ' The drawing is the same as for cursor 1. The variables are reused after the
                    ' previous Graphics and Pen were disposed.
                    cursorIcon = New Bitmap(19, 19)
                    cursorGraphics = Graphics.FromImage(cursorIcon)

                    If .Cursor2.picboxH.BackColor = Color.White Then
                        pn = New Pen(Color.Black)
                    Else
                        pn = New Pen(.Cursor2.picboxH.BackColor)
                    End If
                    pn.Width = 2
                    ' Draw lines to screen.
                    cursorGraphics.DrawLine(pn, 2, 10, 18, 10)
                    cursorGraphics.DrawLine(pn, 10, 2, 10, 18)

                    ' identify which is the active cursor
                    If .Cursor2.XYtab.ActiveCursor Is .Cursor2 Then
                        ' Draw ellipses to screen
                        cursorGraphics.DrawEllipse(pn, 4, 4, 11, 11)
                    End If

                    If lblCursor2Cross.Image IsNot Nothing Then lblCursor2Cross.Image.Dispose()
                    lblCursor2Cross.Image = cursorIcon
                    cursorGraphics.Dispose()
                    pn.Dispose()

                    ' update cursor 2 texts
                    If .Cursor2.visible Then
                        ' Unlike cursor 1, cursor 2 gets no crosshairs here; for every tab they
                        ' are drawn in the all-windows section below.
                        CursorXY_setStatusTextAndLabels(.Cursor2, .Cursor1, CursorTab.xyGraph)
                        lblCursor2x.Text = .Cursor2.statusTextX
                        lblCursor2y.Text = .Cursor2.statusTextY
                        lblCursor2x.Width = Math.Max(CInt(temporaryGraphics.MeasureString(lblCursor2x.Text, lblCursor2x.Font).Width), 80)
                        lblCursor2y.Width = Math.Max(CInt(temporaryGraphics.MeasureString(lblCursor2y.Text, lblCursor2y.Font).Width) + 4, 80)
                    Else
                        lblCursor2x.Text = ""
                        lblCursor2y.Text = ""
                    End If

                End With
                temporaryGraphics.Dispose()
                temporaryBitmap.Dispose()
            End If

            ' Visibility is set outside the ShowCursors block, so the readouts and both separators
            ' are hidden whenever there is nothing to show.
            lblCursor1x.Visible = ShowCursors
            lblCursor1y.Visible = ShowCursors
            lblCursor1Cross.Visible = ShowCursors
            lblCursor2x.Visible = ShowCursors
            lblCursor2y.Visible = ShowCursors
            lblCursor2Cross.Visible = ShowCursors

            lblCursorSep.Visible = ShowCursors
            lblSizeSep.Visible = ShowCursors

            ' Refresh repaints the status strip at once instead of waiting for the next paint
            ' message.
            StatusStrip1.Refresh()

        End If
        ''''''''''''''''''''''''''''''''''''''''

        ''''''''''''''''''''''''''''''''''''''''
        ' update cursor labels of all windows
        ''''''''''''''''''''''''''''''''''''''''
        If CursorTab Is Nothing Then Exit Sub
        With CursorTab

            If .xyGraph Is Nothing Then Exit Sub

            ' An empty curve list hides both cursors and returns before any drawing, picturebox
            ' refresh or synchronization of other windows.
            If .xyGraph.CurveList.Count = 0 Then
                .Cursor1.visible = False
                .Cursor2.visible = False
                Exit Sub
            End If

            .Cursor1.curveIDX = Math.Min(.Cursor1.curveIDX, .Cursor1.XYgraph.CurveList.Count - 1)
            .Cursor2.curveIDX = Math.Min(.Cursor2.curveIDX, .Cursor1.XYgraph.CurveList.Count - 1)

            ' Main cursor

            If .Cursor1.visible Then
                DrawcursorCrosshairs(.Cursor1, CursorTab)
                ' For the active tab, the status texts were already computed in the status strip
                ' section, so they are computed here only for other tabs.
                If Not CursorTab Is Me.ActiveTab Then CursorXY_setStatusTextAndLabels(.Cursor1, .Cursor2, CursorTab.xyGraph) 'For multiple windows, transfer notes afterwards to all
                .Cursor1.setCursorColor()
                If .Cursor1.showlabel = True Then SizeCursorLabel(.Cursor1)
            End If

            ' Background cursor

            If .Cursor2.visible Then
                DrawcursorCrosshairs(.Cursor2, CursorTab)
                If Not CursorTab Is Me.ActiveTab Then CursorXY_setStatusTextAndLabels(.Cursor2, .Cursor1, CursorTab.xyGraph) 'For multiple windows, transfer notes afterwards to all
                .Cursor2.setCursorColor()

                ' Only cursor 2 sets its cross label's ForeColor here, using the same
                ' white-to-black substitution as the icon.
                If .Cursor2.picboxH.BackColor = Color.White Then
                    lblCursor2Cross.ForeColor = Color.Black
                Else
                    lblCursor2Cross.ForeColor = .Cursor2.picboxH.BackColor
                End If
                If .Cursor2.showlabel = True Then
                    SizeCursorLabel(.Cursor2)
                End If
            End If

            ' simple auto-relocation of the cursor labels
            If (.Cursor1.showlabel Or .Cursor2.showlabel) And .Cursor1.autoLabelLocation Then Call CursorLabelOverlapCorrection(.Cursor1, .Cursor2) ' and auto-relocation of the cursor labels

            ' all the magic is inside of drawCursorLabel.
            If .Cursor1.visible And .Cursor1.showlabel Then
                ' The label position is set before drawCursorLabel draws into the label picturebox
                ' shown next. A cursor that is hidden or has no label gets its label picturebox
                ' hidden.
                CursorXY_setPositionOfLabel(.Cursor1)
                Call drawCursorLabel(.Cursor1)
                .Cursor1.picboxL.Visible = True
            Else
                .Cursor1.picboxL.Visible = False
            End If

            ' all the magic is inside of drawCursorLabel.
            If .Cursor2.visible And .Cursor2.showlabel Then
                CursorXY_setPositionOfLabel(.Cursor2)
                Call drawCursorLabel(.Cursor2)
                .Cursor2.picboxL.Visible = True
            Else
                .Cursor2.picboxL.Visible = False
            End If

        End With

        ' A single refresh after both cursors are drawn puts the tab's plot picturebox onto the
        ' screen.
        XYplotPictureboxOfTab(CursorTab).Refresh() ' puts xy picturebox onto screen

        ' Only the active tab fans out to other windows. Each other tab calls UpdateCursors with
        ' itself, which fails this test, so the recursion goes only one level deep.
        If CursorTab Is Me.ActiveTab And menuSessionSynchronizeCursors.Checked Then
            ''''''''''''''''''''''''''''''''''''''''
            ' Update cursors in all windows/tabs
            ''''''''''''''''''''''''''''''''''''''''

            Dim thisChildWindow As Child
            Dim tempXYtab As xyPlotTab

            ' In each MDI child only its selected tab is updated. Windows without tabs and the tab
            ' that started the update are skipped.
            For i As Integer = 0 To Me.MdiChildren.Length - 1
                thisChildWindow = DirectCast(Me.MdiChildren(i), Child)
                If thisChildWindow Is Nothing Then Continue For
                tempXYtab = ActiveTab(thisChildWindow)
                If tempXYtab Is Nothing Or tempXYtab Is CursorTab Then Continue For

                UpdateCursors(tempXYtab)
                ActiveXYplotPictureboxOfWindow(thisChildWindow).Refresh() ' puts xy BMP picturebox onto screen
            Next
        End If

        ''''''''''''''''''''''''''''''''''''''''

    End Sub

    ''' <summary>
    ''' DirectCast of Nothing gives Nothing, so this returns Nothing when no child window is active.
    ''' </summary>
    Public Function ActiveWindow() As Child
        Return DirectCast(Me.ActiveMdiChild, Child)
    End Function

    ''' <summary>
    ''' Returns the child window just before the active one in MdiChildren order. It returns Nothing
    ''' when the active one is first, when no child is active, or when there are no children.
    ''' </summary>
    Public Function PrevWindow() As Form

        For i As Integer = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(i) Is Me.ActiveMdiChild Then
                If i > 0 Then Return Me.MdiChildren(i - 1)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the child window just after the active one, with Nothing when the active one is
    ''' last, when no child is active, or when there are no children.
    ''' </summary>
    Public Function NextWindow() As Form
        For i As Integer = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(i) Is Me.ActiveMdiChild Then
                If i < Me.MdiChildren.Length - 1 Then Return Me.MdiChildren(i + 1)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns Nothing when no child window is active, because TabControl returns Nothing for a
    ''' Nothing window.
    ''' </summary>
    Public Function ActiveTabControl() As TabControl

        Return TabControl(ActiveWindow)

    End Function

    ''' <summary>
    ''' Searches every tab page of every child window for the given tab, compared by reference, and
    ''' returns the window that holds it. An exception while scanning any window ends the whole
    ''' search with Nothing, even if a later window would match.
    ''' </summary>
    Public Function WindowOfTab(tab1 As xyPlotTab) As Child

        Dim tempw As Child
        Dim tempxyt As xyPlotTab

        For i As Integer = 0 To Me.MdiChildren.Length - 1

            tempw = DirectCast(Me.MdiChildren(i), Child)

            Try

                With TabControl(tempw).TabPages
                    For j As Integer = 0 To .Count - 1
                        tempxyt = DirectCast(.Item(j), xyPlotTab)
                        If tempxyt Is tab1 Then Return tempw
                    Next j
                End With

            Catch ex As Exception
                Return Nothing
            End Try

        Next
        Return Nothing

    End Function

    Public Function TabControl(window As Child) As TabControl

        If window Is Nothing Then Return Nothing
        ' The window's own tab control; its ActiveControl is Nothing while another window is
        ' being activated.
        Return window.TabControl1

    End Function

    ''' <summary>
    ''' Returns -1 when there is no active window or it has no tabs. The Active* helpers below use
    ''' this as their guard.
    ''' </summary>
    Public Function ActiveTabIndex() As Integer

        If ActiveTabControl() Is Nothing Then Return -1
        ' A window without tabs has no selected tab (Mono reports SelectedIndex 0 for it).
        If ActiveTabControl.TabCount = 0 Then Return -1
        Return ActiveTabControl.SelectedIndex

    End Function

    ''' <summary>
    ''' Works like the parameterless version but for a given window, returning -1 for Nothing, a
    ''' missing tab control, or no tabs.
    ''' </summary>
    Public Function ActiveTabIndex(window As Child) As Integer

        If window Is Nothing Then Return -1
        If TabControl(window) Is Nothing Then Return -1
        If TabControl(window).TabCount = 0 Then Return -1
        Return TabControl(window).SelectedIndex

    End Function

    ''' <summary>
    ''' Each call resolves the active window again, so the result is whatever tab is selected at
    ''' call time.
    ''' </summary>
    Public Function ActiveTab() As xyPlotTab

        If ActiveTabIndex() >= 0 Then
            Return DirectCast(ActiveTabControl.TabPages(ActiveTabIndex), xyPlotTab)
        Else
            Return Nothing
        End If

    End Function

    Public Function ActiveTab(window As Child) As xyPlotTab

        If window Is Nothing Then Return Nothing
        If ActiveTabIndex(window) >= 0 Then
            Return DirectCast(TabControl(window).TabPages(ActiveTabIndex(window)), xyPlotTab)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' The plot picturebox is the control named grpic on the tab page. Without an active tab this
    ''' returns Nothing.
    ''' </summary>
    Public Function ActiveXYplotPicturebox() As PictureBox

        Dim temppb As PictureBox
        If ActiveTabIndex() >= 0 Then
            Dim tempT As TabPage = ActiveTabControl.TabPages(ActiveTabIndex)
            temppb = DirectCast(tempT.Controls("grpic"), PictureBox)
            Return temppb
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Unlike XYplotPictureboxOfTab, this method does not guard against a Nothing tab.
    ''' </summary>
    Public Function XYplotPicturebox(tab As xyPlotTab) As PictureBox

        Return DirectCast(tab.Controls("grpic"), PictureBox)

    End Function

    Public Function ActiveXYplotPictureboxOfWindow(window As Child) As PictureBox

        Dim temppb As PictureBox
        If window Is Nothing Then Return Nothing
        If ActiveTab(window) Is Nothing Then Return Nothing
        temppb = DirectCast(ActiveTab(window).Controls("grpic"), PictureBox)
        Return temppb

    End Function

    Public Function XYplotPictureboxOfTab(tab1 As xyPlotTab) As PictureBox

        If tab1 Is Nothing Then Return Nothing
        Return DirectCast(tab1.Controls("grpic"), PictureBox)

    End Function

    ''' <summary>
    ''' The crosshair pictureboxes xh1, xv1, xh2 and xv2 are child controls of the plot picturebox,
    ''' not of the tab page, so they are looked up inside grpic.
    ''' </summary>
    Public Function ActiveXh1Picturebox() As PictureBox

        If ActiveTabIndex() >= 0 Then
            Dim tempP As PictureBox = ActiveXYplotPicturebox()
            Dim temppb As PictureBox = DirectCast(tempP.Controls("xh1"), PictureBox)
            Return temppb
        Else
            Return Nothing
        End If

    End Function

    Public Function ActiveXv1Picturebox() As PictureBox

        If ActiveTabIndex() >= 0 Then
            Dim tempP As PictureBox = ActiveXYplotPicturebox()
            Dim temppb As PictureBox = DirectCast(tempP.Controls("xv1"), PictureBox)
            Return temppb
        Else
            Return Nothing
        End If

    End Function

    Public Function ActiveXh2Picturebox() As PictureBox

        If ActiveTabIndex() >= 0 Then
            Dim tempP As PictureBox = ActiveXYplotPicturebox()
            Dim temppb As PictureBox = DirectCast(tempP.Controls("xh2"), PictureBox)
            Return temppb
        Else
            Return Nothing
        End If

    End Function

    Public Function ActiveXv2Picturebox() As PictureBox

        If ActiveTabIndex() >= 0 Then
            Dim tempP As PictureBox = ActiveXYplotPicturebox()
            Dim temppb As PictureBox = DirectCast(tempP.Controls("xv2"), PictureBox)
            Return temppb
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the XYplot of the selected tab, or Nothing when no tab is selected.
    ''' </summary>
    Public Function activeXYplot() As XYplot

        If ActiveTab() Is Nothing Then
            Return Nothing
        Else
            Return ActiveTab().xyGraph
        End If

    End Function

    ''' <summary>
    ''' Does the same for a given window, with Nothing for a Nothing window or a window without a
    ''' selected tab.
    ''' </summary>
    Public Function activeXYplot(ByVal window As Child) As XYplot

        If window Is Nothing Then
            Return Nothing
        Else
            If ActiveTab(window) Is Nothing Then
                Return Nothing
            Else
                Return ActiveTab(window).xyGraph
            End If
        End If

    End Function
#End Region

#Region "file menu"
    ''' <summary>
    ''' Confirmation is asked only when windows are open and the option is on. Both redraw-on-resize
    ''' options are switched off while the windows close and restored afterwards. The session
    ''' filename is cleared, so a later save goes through Save As.
    ''' </summary>
    Private Sub menuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileNew.Click

        If MdiChildren.Length > 0 And Options.ckbAskBeforeLoadNew.Checked Then
            If MessageBox.Show("Do you want to close all windows and start a new session? ", "New Session", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        Dim temp1 As Boolean = Options.ckbRedrawWhileResize.Checked
        Dim temp2 As Boolean = Options.ckbRedrawSizeChange.Checked
        Options.ckbRedrawWhileResize.Checked = False
        Options.ckbRedrawSizeChange.Checked = False
        ' Always closing MdiChildren(0) works because a closed window leaves the collection. The
        ' loop runs once per window counted at the start, and any exception stops the closing.
        For i As Integer = 0 To Me.MdiChildren.Length - 1
            Try
                Me.MdiChildren(0).Close()
            Catch ex As Exception
                Exit For
            End Try
        Next
        SessionFilename = ""
        Options.ckbRedrawWhileResize.Checked = temp1
        Options.ckbRedrawSizeChange.Checked = temp2

    End Sub

    Private Sub menuFileReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileReload.Click
        If MdiChildren.Length > 0 And Options.ckbAskBeforeLoadNew.Checked Then
            If MessageBox.Show("Do you want to reload this session and discard all changes? ", "Reload Session", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        For i As Integer = 0 To Me.MdiChildren.Length - 1
            Try
                Me.MdiChildren(0).Close()
            Catch ex As Exception
                Exit For
            End Try
        Next

        ' Reloads from the stored SessionFilename after all windows are closed. A failed load only
        ' shows a message, so the session is left empty.
        If Not LoadScriptFromFile(SessionFilename, False, True, False) Then MessageBox.Show("Unable to open file """ & SessionFilename & """!")

    End Sub

    Private Sub menuFileProgramOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileProgramOptions.Click

        Options.ShowDialog()

    End Sub

    Private Sub menuFileChangeDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileChangeDirectory.Click

        BrowseDirectory()

    End Sub
    ''' <summary>
    ''' The dialog starts at the current directory, and VPcurdir changes only when the user confirms
    ''' with OK.
    ''' </summary>
    Friend Sub BrowseDirectory()

        ' With FolderBrowserDialog selected path corresponds to the current directory
        fbdCurrentDirectory.Description = "Select Current Directory:"
        fbdCurrentDirectory.SelectedPath = VPcurdir
        If fbdCurrentDirectory.ShowDialog = Windows.Forms.DialogResult.OK Then
            VPcurdir = fbdCurrentDirectory.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' The script is chosen before any window is closed, so cancelling the dialog keeps the current
    ''' session.
    ''' </summary>
    Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click

        Dim tempc As New curve
        ofdLoadScript.Reset()
        ofdLoadScript.Title = "Load Script File"
        ofdLoadScript.InitialDirectory = VPcurdir
        ofdLoadScript.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"

        If ofdLoadScript.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        For i As Integer = 0 To Me.MdiChildren.Length - 1
            Try
                Me.MdiChildren(0).Close()
            Catch ex As Exception
                Exit For
            End Try
        Next

        Dim theFile As String = ofdLoadScript.FileName

        If Not LoadScriptFromFile(theFile, False, True, False) Then MessageBox.Show("Unable to open file """ & theFile & """!")

    End Sub
    ''' <summary>
    ''' Unlike opening, this handler closes no window and passes True as the last argument to
    ''' LoadScriptFromFile. SessionFilename is saved and restored around the call, so it still names
    ''' the previous session afterwards.
    ''' </summary>
    Private Sub MenuFileImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileImport.Click
        Dim tempc As New curve
        ofdLoadScript.Reset()
        ofdLoadScript.Title = "Import Script File"
        ofdLoadScript.InitialDirectory = VPcurdir
        ofdLoadScript.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"

        If ofdLoadScript.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim theFile As String = ofdLoadScript.FileName
        Dim tempN As String = SessionFilename

        If Not LoadScriptFromFile(theFile, False, True, True) Then MessageBox.Show("Unable to open file """ & theFile & """!")

        SessionFilename = tempN
    End Sub
    ''' <summary>
    ''' Each tab returned by GetAllTabsToChange is saved to its own GraphicsFile, and tabs with an
    ''' empty filename are skipped. A non-empty string from SaveGraphToBitmap is shown as an error,
    ''' and the loop goes on with the next tab.
    ''' </summary>
    Private Sub menuFileSaveGraphBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveGraphBitmap.Click

        Dim said As String
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()

        If tabs.Count = 0 Then Exit Sub

        For Each iTab As xyPlotTab In tabs
            If iTab.xyGraph.GraphicsFile.Length = 0 Then Continue For
            said = SaveGraphToBitmap(iTab, iTab.xyGraph.GraphicsFile)
            If Not said = "" Then MsgBox(said & ", please Check Graphics Filename!")
        Next

        If SynchWindowsEnabled Then RedrawSynchActiveXY(False, False, False, False)

    End Sub

    Private Sub menuFileExportGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExportGraph.Click
        Dim sw As StreamWriter
        Dim utf8 As Encoding

        If Me.activeXYplot Is Nothing Then Exit Sub

        sfdSnapshot.Title = "Save Active Graph to Script"
        sfdSnapshot.InitialDirectory = VPcurdir
        sfdSnapshot.Filter = "Script files (*.vps)|*.vps|All files(*.*)|*.*"
        sfdSnapshot.FilterIndex = 1

        If Not sfdSnapshot.ShowDialog() = Windows.Forms.DialogResult.OK Then Exit Sub
        ' The script is written with code page 1252 and overwrites any existing file, since append
        ' is False.
        utf8 = System.Text.Encoding.GetEncoding(1252)
        sw = New StreamWriter(sfdSnapshot.FileName, False, utf8)
        saveGraphToScript(activeXYplot, ActiveTab.Text, sw)
        sw.Close()
    End Sub

    Private Sub menuFileSaveGraphBitmapAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveGraphBitmapAs.Click

        ' jump to directory of actual bitmap file
        Dim FullPath As String
        If Me.activeXYplot Is Nothing Then Exit Sub

        Try
            ' If GraphicsFile can't be turned into a FileInfo, the exception makes the dialog fall
            ' back to the current directory. Otherwise the dialog is prefilled with the file when
            ' its directory exists.
            Dim myFileInfo As FileInfo = New FileInfo(activeXYplot.GraphicsFile)
            If myFileInfo.Directory.Exists Then sfdSaveGraph.FileName = myFileInfo.ToString
        Catch ex As Exception
            sfdSaveGraph.InitialDirectory = VPcurdir
        End Try

        sfdSaveGraph.Filter = "BMP files (*.bmp)|*.bmp|JPG files (*.jpg)|*.jpg|PNG files (*.png)|*.png|All files(*.*)|*.*"

        ' The filter index comes from the last four characters of GraphicsFile. Mid is 1-based, so
        ' for "plot.jpg" (length 8) it starts at 5 and yields ".jpg", giving index 2. Any other
        ' ending, and any name shorter than 4 characters, selects index 3 (PNG).
        If Not activeXYplot.GraphicsFile.Length < 4 Then
            Dim temps As String
            temps = Mid(activeXYplot.GraphicsFile, activeXYplot.GraphicsFile.Length - 3, 4)
            Select Case temps
                Case ".bmp"
                    sfdSaveGraph.FilterIndex = 1
                Case ".jpg"
                    sfdSaveGraph.FilterIndex = 2
                Case Else
                    sfdSaveGraph.FilterIndex = 3
            End Select

        Else
            sfdSaveGraph.FilterIndex = 3
        End If

        If Not sfdSaveGraph.ShowDialog() = Windows.Forms.DialogResult.OK Then Exit Sub
        ' A non-empty return from SaveActiveGraphToBitmap is shown as a message. The chosen
        ' filename is stored as GraphicsFile either way, and the properties dialog and menus are
        ' refreshed to show it.
        FullPath = SaveActiveGraphToBitmap(sfdSaveGraph.FileName)

        If Not FullPath = "" Then MsgBox(FullPath & "!")
        activeXYplot.GraphicsFile = sfdSaveGraph.FileName
        If GraphProp.Visible Then GraphProp.get_all_graphdata(False, False)
        UpdateActiveGraphMenus()

    End Sub

    Private Sub menuFilePrintGraph_Click(ByVal sender As System.Object, ByVal eA As System.EventArgs) Handles menuFilePrintGraph.Click

        Dim PD1Printdoc1 As New System.Drawing.Printing.PrintDocument
        AddHandler PD1Printdoc1.PrintPage, AddressOf PrintDocument_PrintPage

        PD1Printdoc1.DocumentName = "Print XY-Graph"

        ' Without an installed printer (PrintDialog and PrintPreviewDialog need one) the page is
        ' drawn into a bitmap of a Letter page at 100 dpi, shown in a preview window.
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            ' The margin rectangle starts 100 pixels in and is 650x900, leaving 100 pixels on
            ' every side of the 850x1100 page. Passing it to the same PrintPage handler used for
            ' real printing reproduces the printed layout.
            Dim page As New Bitmap(850, 1100)
            Dim g As Graphics = Graphics.FromImage(page)
            g.Clear(Color.White)
            PrintDocument_PrintPage(PD1Printdoc1, New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing))
            g.Dispose()
            Dim preview As New Form
            preview.Text = PD1Printdoc1.DocumentName & " - Preview (no printer installed)"
            ' The preview window is half the page size, and Zoom scales the 850x1100 image to fit
            ' while keeping its aspect ratio.
            preview.ClientSize = New Size(425, 550)
            Dim pb As New PictureBox
            pb.Dock = DockStyle.Fill
            pb.SizeMode = PictureBoxSizeMode.Zoom
            pb.Image = page
            preview.Controls.Add(pb)
            preview.Show()
            Exit Sub
        End If

        ' With a printer installed, printing starts only when the print dialog returns OK.
        Dim PDprintDialog As New PrintDialog()
        PDprintDialog.Document = PD1Printdoc1
        Dim Result As DialogResult = PDprintDialog.ShowDialog()

        If (Result = Windows.Forms.DialogResult.OK) Then
            PD1Printdoc1.Print()
        End If

    End Sub

    Private Sub menuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExit.Click

        Application.Exit()

    End Sub

    Private Sub menuFileSaveSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveSession.Click

        ' Nothing is saved when no child window is active. Without a session filename the Save As
        ' handler runs instead, and a missing target directory stops the save with a message.
        If ActiveWindow() Is Nothing Then Exit Sub

        ' If session was not loaded yet use save session as query
        If SessionFilename = "" Then
            menuFileSaveSessionAs.PerformClick()
            Exit Sub
        End If
        ' If path does not exist, tell the user.
        If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(SessionFilename)) Then
            MsgBox("Save directory does not exist!")
            Exit Sub
        End If
        ' Save session
        SaveSession()

    End Sub

#End Region

End Class
