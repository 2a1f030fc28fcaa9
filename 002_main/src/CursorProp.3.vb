' Keeps the cursor property form in step with the active plot tab, and writes the user's edits
' back to the active cursor. getValuesFromGraph reads the active window, tab, plot and cursor into
' the controls. It sets updatingControls around those writes so the change handlers ignore the
' events the writes raise. Each handler checks for an active tab and that flag, then changes one
' cursor property or moves the cursor, calls main.UpdateCursors, and most then call
' getValuesFromGraph again so dependent enable states follow. SetAllEnabled switches whole groups
' of controls at once, and CurvemapToCursorSelection maps combo positions back to curve indices.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class CursorProp
    Inherits System.Windows.Forms.Form


    ' gets called when you select the activeCursor in main 
    Friend Sub getValuesFromGraph()


        If main.ActiveWindow Is Nothing Then
            txtWindowName.Text = ""
        Else
            txtWindowName.Text = main.ActiveWindow.Text

        End If

        ' can we select next and previous window? 
        If main.PrevWindow Is Nothing Then
            btnPrevProject.Enabled = False
        Else
            btnPrevProject.Enabled = True
        End If

        If main.NextWindow Is Nothing Then
            btnNextProject.Enabled = False
        Else
            btnNextProject.Enabled = True

        End If


        If Not (main.ActiveTab() Is Nothing) Then
            txtGraphTitle.Text = main.ActiveTab.Text


        Else
            txtGraphTitle.Text = ""
        End If

        ' can we change tabs?
        If main.ActiveTabControl Is Nothing OrElse main.ActiveTabControl.SelectedIndex <= 0 Then
            ' SelectedIndex 0 is the first tab and -1 means no tab is selected, so in both cases
            ' there is nothing to the left.
            btnLeftTab.Enabled = False
        Else
            btnLeftTab.Enabled = True
        End If

        ' The right button is enabled only while SelectedIndex is at most TabCount - 2. With 3
        ' tabs, index 1 enables it and index 2 disables it.
        If main.ActiveTabControl Is Nothing OrElse main.ActiveTabControl.SelectedIndex > main.ActiveTabControl.TabCount - 2 Then
            btnRightTab.Enabled = False
        Else
            btnRightTab.Enabled = True
        End If


        ' Without a tab or a plot, everything is disabled and the method returns before
        ' updatingControls is set. The controls keep whatever values they last showed.
        If (main.ActiveTab Is Nothing) Or (main.activeXYplot Is Nothing) Then 'no selected tabpage in tabcontrol
            ' With enabled and selectable False and isanalog True, ckbYhex and btnCenterY are both
            ' disabled through the enabled flag.
            SetAllEnabled(False, False, True)
            txtWindowName.Enabled = False
            txtGraphTitle.Enabled = False
            Return
        Else
            txtWindowName.Enabled = True
            txtGraphTitle.Enabled = True
        End If


        ' A plot without curves keeps the window and title boxes enabled but disables the cursor
        ' controls, and also returns before updatingControls is set.
        If main.activeXYplot.CurveList.Count < 1 Then 'no curves
            SetAllEnabled(False, False, True)
            Return
        End If

        ' Set before any control is written, so the CheckedChanged and SelectedIndexChanged
        ' handlers return at once instead of writing these values back to the cursor.
        updatingControls = True

        cmbCurve.Items.Clear() 'remove all previous items
        ' Both lists are rebuilt together, so position n in cmbCurve always pairs with
        ' CurvemapToCursorSelection(n), which holds that curve's index in CurveList.
        CurvemapToCursorSelection.Clear()

        'fill curves in curve-select
        Dim cursor, i As Integer
        ' Stays -1 if the cursor's curve is hidden or not reached by the loop, and that leaves
        ' cmbCurve with no selection.
        cursor = -1
        Dim xyplotTab As xyPlotTab
        Dim swi As Integer = 0
        For i = swi To main.activeXYplot.CurveList.Count - 1
            ' For digital plots, Exit For stops the loop at the first curve whose digiYindex
            ' exceeds DigiNumCurvesFit, so no later curve in CurveList is listed either.
            If main.activeXYplot.gType = graphtype.digital Then 'digital
                Dim digCursor As Integer = main.activeXYplot.CurveList(i).digiYindex
                Dim numCurv As Integer = main.activeXYplot.DigiNumCurvesFit
                'skip curves beyond the fitted digital curves
                If digCursor > numCurv Then
                    Exit For
                End If
            End If


            ' Hidden curves get no combo entry, so combo positions and CurveList indices can
            ' differ. For example, with curve 1 hidden, curve 2 sits at position 1 and the map
            ' holds 0, 2.
            If main.activeXYplot.CurveList(i).visible Then
                cmbCurve.Items.Add(main.activeXYplot.CurveList(i).title)
                CurvemapToCursorSelection.Add(i)
                ' Records the combo position of the active cursor's curve, which is applied to
                ' cmbCurve.SelectedIndex further down.
                If i = main.ActiveTab.ActiveCursor.curveIDX Then
                    cursor = cmbCurve.Items.Count - 1
                End If
            End If

        Next

        xyplotTab = main.ActiveTab
        ' The first argument ties most controls to the active cursor's visibility. The second
        ' keeps the cursor selector usable. The third lets ckbYhex apply only to digital plots and
        ' btnCenterY only to analog ones.
        SetAllEnabled(xyplotTab.ActiveCursor.visible, True,
                      xyplotTab.xyGraph.gType = graphtype.analog)

        ckbVisible.Checked = xyplotTab.ActiveCursor.visible
        ckbRelativeInStatusBar.Checked = xyplotTab.ActiveCursor.relativeStatusBar
        cmbCurve.SelectedIndex = cursor

        ckbShowLabel.Checked = xyplotTab.ActiveCursor.showlabel
        ckbShowSweep.Checked = xyplotTab.ActiveCursor.showSweepInLabel
        ckbShowSample.Checked = xyplotTab.ActiveCursor.showSampleInLabel
        ckbShowCursorNumber.Checked = xyplotTab.ActiveCursor.showNumberInLabel

        ckbShowX.Checked = xyplotTab.ActiveCursor.showXinLabel
        ckbShowY.Checked = xyplotTab.ActiveCursor.showYinLabel
        ckbAutoLabelLoc.Checked = xyplotTab.ActiveCursor.autoLabelLocation

        ckbLockToCurve.Checked = xyplotTab.ActiveCursor.lockToCurve
        ' Sweep lock is offered only when the cursor is locked to a curve. Without curve lock the
        ' sweep box is unchecked and disabled, whatever lockToSweep holds.
        If Not ckbLockToCurve.Checked Then
            ckbLockToSweep.Checked = False
            ckbLockToSweep.Enabled = False
        Else
            ckbLockToSweep.Enabled = True
            ckbLockToSweep.Checked = xyplotTab.ActiveCursor.lockToSweep
        End If

        ckbSnapToSamples.Checked = xyplotTab.ActiveCursor.snaptosamples
        ckbTrackCursorsX.Checked = xyplotTab.ActiveCursor.trackCursors

        ckbShowCurve.Checked = xyplotTab.ActiveCursor.showCurveInLabel
        ckbShowDist.Checked = xyplotTab.ActiveCursor.showDistanceInLabel
        ckbShowDX.Checked = xyplotTab.ActiveCursor.showDXinLabel
        ckbShowDY.Checked = xyplotTab.ActiveCursor.showDYinLabel
        ckbShowDYDX.Checked = xyplotTab.ActiveCursor.showDYDXinLabel
        ckbShowSlope.Checked = xyplotTab.ActiveCursor.showSlopeInLabel
        ckbShowFrequency.Checked = xyplotTab.ActiveCursor.showFrequencyInLabel
        ' Maps the horizontal cursor image width back to the size combo, the reverse of
        ' SetCursorLength. Any width other than 10, 20, 40 or 80, such as 4000, selects entry 4.
        Select Case xyplotTab.ActiveCursor.picboxH.Width

            Case 10
                cmbSize.SelectedIndex = 0
            Case 20
                cmbSize.SelectedIndex = 1
            Case 40
                cmbSize.SelectedIndex = 2
            Case 80
                cmbSize.SelectedIndex = 3
            Case Else
                cmbSize.SelectedIndex = 4
        End Select

        Try
            ' The line width shown is the horizontal image's height. If setting the text fails,
            ' the error is swallowed and the refresh goes on.
            cmbWidth.Text = xyplotTab.ActiveCursor.picboxH.Height.ToString
        Catch ex As Exception
            'don't throw exception inside main thread!"

        End Try
        ' labelLocation is used directly as the combo index, so the stored value has to lie within
        ' the combo's item range.
        cmbLabelLocation.SelectedIndex = xyplotTab.ActiveCursor.labelLocation

        Try
            ' colormode is also used directly as an index, but here a failure is swallowed and the
            ' combo keeps its previous selection.
            cmbColor.SelectedIndex = xyplotTab.ActiveCursor.colormode
        Catch ex As Exception
        End Try

        ' These lines narrow what SetAllEnabled set. txtDyDx is editable only while X tracking is
        ' off, and the threshold controls only while ckbPTlimit is checked, both only for a
        ' visible cursor.
        txtDyDx.Enabled = xyplotTab.ActiveCursor.visible And Not ckbTrackCursorsX.Checked
        lblThreshold.Enabled = xyplotTab.ActiveCursor.visible And ckbPTlimit.Checked
        txtPTlimit.Enabled = xyplotTab.ActiveCursor.visible And ckbPTlimit.Checked

        ' Label options need a visible cursor that shows its label. The location combo also needs
        ' automatic label placement to be off.
        cmbLabelLocation.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible And
                                    Not xyplotTab.ActiveCursor.autoLabelLocation

        ckbShowCurve.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowSweep.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowSample.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowCursorNumber.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible

        ckbShowDX.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowDY.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowDist.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowFrequency.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowSlope.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowDYDX.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible

        ckbShowX.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbShowY.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ckbAutoLabelLoc.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        cmbLabelFontSize.Enabled = xyplotTab.ActiveCursor.showlabel And xyplotTab.ActiveCursor.visible
        ' Zoom uses both cursors, so it needs Cursor1 and Cursor2 visible whichever one is active.
        btnZoom.Enabled = xyplotTab.Cursor1.visible And xyplotTab.Cursor2.visible
        Try
            ' Conversion failures for the font size and digits show a message box and then let the
            ' refresh continue.
            cmbLabelFontSize.Text = xyplotTab.ActiveCursor.labelFontSize.ToString
        Catch ex As Exception
            MsgBox("Cant convert font size " & xyplotTab.ActiveCursor.labelFontSize.ToString)
        End Try
        Try
            cmbLabelDigits.Text = xyplotTab.ActiveCursor.labelDigits.ToString
        Catch ex As Exception
            MsgBox("Cant convert digits " & xyplotTab.ActiveCursor.labelDigits.ToString)
        End Try

        ' A white cursor is shown as a black cross label; any other cursor colour is copied to the
        ' label as is.
        If xyplotTab.ActiveCursor.picboxH.BackColor = Color.White Then
            lblCursorCross.ForeColor = Color.Black
        Else
            lblCursorCross.ForeColor = xyplotTab.ActiveCursor.picboxH.BackColor
        End If

        lblCursorNo.Text = xyplotTab.ActiveCursorIndex.ToString
        nudSweep.Value = xyplotTab.ActiveCursor.sweep
        ' Sweep starts are counted over both positive and negative lists. A total under two, for
        ' example one positive and no negative start, makes the sweep box read-only.
        If xyplotTab.ActiveCursor.XYgraph.CurveList(xyplotTab.ActiveCursor.curveIDX).posSweepStartIdx.Count +
            xyplotTab.ActiveCursor.XYgraph.CurveList(xyplotTab.ActiveCursor.curveIDX).negSweepStartIdx.Count < 2 Then
            nudSweep.ReadOnly = True
        Else
            nudSweep.ReadOnly = False
        End If

        xyplotTab = Nothing


        ' UpdateCursorInfoBoxes runs while updatingControls is still True, so any handler raised
        ' by its writes sees the flag. The flag is cleared only afterwards.
        UpdateCursorInfoBoxes()
        updatingControls = False

        ' Called here without an argument, unlike the handlers below, which pass main.ActiveTab.
        main.UpdateCursors()

    End Sub

    ''' <summary>
    ''' Activates the previous window and then brings this form back in front of it, so the property
    ''' form stays visible over the window it now describes.
    ''' </summary>
    Private Sub btnPrevProject_Click(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.EventArgs) _
        Handles btnPrevProject.Click
        Dim frm As Form = main.PrevWindow
        If frm Is Nothing Then Return
        frm.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Same as the previous-window button, but steps to main.NextWindow; it does nothing when there
    ''' is none.
    ''' </summary>
    Private Sub btnNextProject_Click(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.EventArgs) _
        Handles btnNextProject.Click
        Dim frm As Form = main.NextWindow
        If frm Is Nothing Then Return
        frm.Activate()
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Steps one tab to the left, using the same index test that getValuesFromGraph uses to enable
    ''' this button.
    ''' </summary>
    Private Sub btnLeftTab_Click(ByVal eventSender As System.Object,
                                 ByVal eventArgs As System.EventArgs) _
        Handles btnLeftTab.Click
        If main.ActiveTabControl.SelectedIndex <= 0 Then Return
        With main.ActiveTabControl()
            .SelectedIndex = .SelectedIndex - 1
        End With
    End Sub

    ''' <summary>
    ''' Steps one tab to the right unless already on the last tab. With 4 tabs, index 3 is greater
    ''' than 2, so the handler returns.
    ''' </summary>
    Private Sub btnRightTab_Click(ByVal eventSender As System.Object,
                                  ByVal eventArgs As System.EventArgs) _
        Handles btnRightTab.Click
        If main.ActiveTabControl.SelectedIndex > main.ActiveTabControl.TabCount - 2 Then Return

        With main.ActiveTabControl()
            .SelectedIndex = .SelectedIndex + 1
        End With
    End Sub

    ''' <summary>
    ''' Sets the enabled state of the cursor UI in one place. selectable drives the cursor selector,
    ''' number and visibility box. enabled drives everything that acts on a shown cursor. isanalog
    ''' limits ckbYhex to digital plots and btnCenterY to analog plots.
    ''' </summary>
    Private Sub SetAllEnabled(ByVal enabled As Boolean,
                              ByVal selectable As Boolean,
                             ByVal isanalog As Boolean)


        btnSelectCursor.Enabled = selectable
        ckbVisible.Enabled = selectable
        lblCursorNo.Enabled = selectable

        TabControlCursorAction.Enabled = enabled
        txtSlope.Enabled = enabled
        cmbSize.Enabled = enabled
        cmbCurve.Enabled = enabled
        ckbShowLabel.Enabled = enabled
        txtXvalue.Enabled = enabled
        txtdXvalue.Enabled = enabled
        txtFrequency.Enabled = enabled
        nudSweep.Enabled = enabled
        ckbRelativeInStatusBar.Enabled = enabled
        ckbLockToCurve.Enabled = enabled
        cmbWidth.Enabled = enabled
        cmbColor.Enabled = enabled
        ckbTrackCursorsX.Enabled = enabled
        ckbSnapToSamples.Enabled = enabled

        btnSetX.Enabled = enabled
        txtTargetSample.Enabled = enabled
        txtSampleNumber.Enabled = enabled


        btnGotoMaximum.Enabled = enabled
        btnGotoMin.Enabled = enabled
        nudMaxRank.Enabled = enabled
        nudMinRank.Enabled = enabled
        btnGotoSample.Enabled = enabled


        txtYvalue.Enabled = enabled
        txtdYvalue.Enabled = enabled
        txtDyDx.Enabled = enabled
        txtDistance.Enabled = enabled
        btnPeakLeft.Enabled = enabled
        btnPeakRight.Enabled = enabled
        btnPixelLeft.Enabled = enabled
        btnPixelRight.Enabled = enabled

        btnSampleLeft.Enabled = enabled
        btnSampleRight.Enabled = enabled

        btnGridLeft.Enabled = enabled
        btnGridRight.Enabled = enabled
        btnTroughLeft.Enabled = enabled
        btnTroughRight.Enabled = enabled
        btnYLeft.Enabled = enabled
        btnYRight.Enabled = enabled
        txtYtarget.Enabled = enabled

        ckbYhex.Enabled = enabled And Not isanalog 'only digitial
        ckbPTlimit.Enabled = enabled
        txtYtarget.Enabled = enabled

        txtXtarget.Enabled = enabled

        lblDigits.Enabled = enabled
        ckbEngineering.Enabled = enabled
        cmbDigits.Enabled = enabled
        lblThreshold.Enabled = enabled
        txtPTlimit.Enabled = enabled

        nudNoiseSuppression.Enabled = enabled

        ' Label controls get the plain enabled flag here; getValuesFromGraph then narrows them by
        ' showlabel and visibility after its call to this method.
        cmbLabelLocation.Enabled = enabled
        ckbShowCurve.Enabled = enabled
        ckbShowSweep.Enabled = enabled
        ckbShowSample.Enabled = enabled
        ckbShowCursorNumber.Enabled = enabled

        ckbShowDX.Enabled = enabled
        ckbShowDY.Enabled = enabled
        ckbShowDist.Enabled = enabled
        ckbShowFrequency.Enabled = enabled
        ckbShowSlope.Enabled = enabled
        ckbShowDYDX.Enabled = enabled

        ckbShowX.Enabled = enabled
        ckbShowY.Enabled = enabled
        ckbAutoLabelLoc.Enabled = enabled
        cmbLabelFontSize.Enabled = enabled
        cmbLabelDigits.Enabled = enabled
        btnCenterX.Enabled = enabled
        btnCenterY.Enabled = enabled And isanalog
        btnZoom.Enabled = enabled

    End Sub

    Private Sub OKbtn_Click(ByVal eventSender As System.Object,
                            ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Property handlers share one order: require an active tab, ignore events raised while the
    ''' form is being filled, store the value on the active cursor, redraw, then refresh the form.
    ''' </summary>
    Private Sub ckbShowLabel_CheckedChanged(ByVal eventSender As System.Object,
                                            ByVal eventArgs As System.EventArgs) _
        Handles ckbShowLabel.CheckedChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.ActiveCursor.showlabel = ckbShowLabel.Checked
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' The refresh matters here because visibility feeds the enabled argument of SetAllEnabled and
    ''' the enable state of every label option.
    ''' </summary>
    Private Sub ckbVisible_CheckedChanged(ByVal eventSender As System.Object,
                                          ByVal eventArgs As System.EventArgs) _
        Handles ckbVisible.CheckedChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Return
        main.ActiveTab.ActiveCursor.visible = ckbVisible.Checked
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Parses txtPTlimit with IO.parseEng into pTlimit. The box turns white on success and light
    ''' yellow on failure, and callers stop on False so an unparsed threshold never reaches a
    ''' search.
    ''' </summary>
    Private Function updatePTlimitTxt(ByRef pTlimit As Double) As Boolean 'ok to continue?
        If IO.parseEng(Me.txtPTlimit.Text, pTlimit) Then
            Me.txtPTlimit.BackColor = Color.White
            Return True
        Else
            Me.txtPTlimit.BackColor = Color.LightYellow
            Return False
        End If
    End Function
    ''' <summary>
    ''' Moves the active cursor to the peak found left of its x, on the same curve and sweep, by way
    ''' of peakLeftx. The noise suppression value is rounded to an Integer by Convert.ToInt32.
    ''' </summary>
    Private Sub btnPeakLeft_Click(ByVal eventSender As System.Object,
                                  ByVal eventArgs As System.EventArgs) _
        Handles btnPeakLeft.Click
        If main.ActiveTab() Is Nothing Then Return
        Dim pTlimit As Double
        ' The threshold is parsed before the cursor is checked, so an invalid entry only recolours
        ' the box and leaves the handler.
        If ckbPTlimit.Checked Then
            'get pTlimit should give is value
            If Not updatePTlimitTxt(pTlimit) Then Exit Sub
        End If
        Dim xpos As Double
        With main.ActiveTab()
            If .ActiveCursor Is Nothing Then Exit Sub
            If ckbPTlimit.Checked Then
                xpos = main.activeXYplot.peakLeftx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                   .ActiveCursor.sweep,
                                                   .ActiveCursor.x,
                                                   pTlimit,
                                                   Convert.ToInt32(nudNoiseSuppression.Value))
            Else
                ' With the threshold unchecked, Double.NegativeInfinity is passed in place of a
                ' user limit.
                xpos = main.activeXYplot.peakLeftx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                   .ActiveCursor.sweep,
                                                   .ActiveCursor.x,
                                                   Double.NegativeInfinity,
                                                   Convert.ToInt32(nudNoiseSuppression.Value))

            End If

            ' The found x is applied in the cursor's current sweep. Then the info boxes, the plot
            ' and the whole form are refreshed, in that order.
            .ActiveCursor.MoveToXvalueInSweep(xpos, .ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
        End With
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Mirror of btnPeakLeft_Click, searching to the right with peakRightx.
    ''' </summary>
    Private Sub btnPeakRight_Click(ByVal eventSender As System.Object,
                                   ByVal eventArgs As System.EventArgs) _
        Handles btnPeakRight.Click
        If main.ActiveTab() Is Nothing Then Return
        Dim pTlimit As Double
        If ckbPTlimit.Checked Then
            'get pTlimit should give is value
            If Not updatePTlimitTxt(pTlimit) Then Exit Sub
        End If
        Dim xpos As Double
        With main.ActiveTab()
            If .ActiveCursor Is Nothing Then Exit Sub
            If ckbPTlimit.Checked Then
                xpos = main.activeXYplot.peakRightx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                    .ActiveCursor.sweep,
                                                    .ActiveCursor.x,
                                                    pTlimit,
                                                    Convert.ToInt32(nudNoiseSuppression.Value))
            Else
                xpos = main.activeXYplot.peakRightx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                    .ActiveCursor.sweep,
                                                    .ActiveCursor.x,
                                                    Double.NegativeInfinity,
                                                    Convert.ToInt32(nudNoiseSuppression.Value))

            End If

            .ActiveCursor.MoveToXvalueInSweep(xpos, .ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
        End With
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()

    End Sub

    ''' <summary>
    ''' Same flow as the peak buttons, but it searches for a trough. Double.PositiveInfinity is
    ''' passed when the threshold is off, the opposite extreme from the peak searches.
    ''' </summary>
    Private Sub btnTroughLeft_Click(ByVal eventSender As System.Object,
                                    ByVal eventArgs As System.EventArgs) _
        Handles btnTroughLeft.Click
        If main.ActiveTab() Is Nothing Then Return
        Dim pTlimit As Double
        If ckbPTlimit.Checked Then
            'get pTlimit should give is value
            If Not updatePTlimitTxt(pTlimit) Then Exit Sub
        End If
        Dim xpos As Double
        With main.ActiveTab()
            If .ActiveCursor Is Nothing Then Exit Sub
            If ckbPTlimit.Checked Then
                xpos = main.activeXYplot.troughLeftx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                     .ActiveCursor.sweep,
                                                     .ActiveCursor.x,
                                                     pTlimit,
                                                     Convert.ToInt32(nudNoiseSuppression.Value))
            Else
                xpos = main.activeXYplot.troughLeftx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                     .ActiveCursor.sweep,
                                                     .ActiveCursor.x,
                                                     Double.PositiveInfinity,
                                                     Convert.ToInt32(nudNoiseSuppression.Value))

            End If

            .ActiveCursor.MoveToXvalueInSweep(xpos, .ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
        End With
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Mirror of btnTroughLeft_Click, searching to the right with troughRightx.
    ''' </summary>
    Private Sub btnTroughRight_Click(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.EventArgs) _
        Handles btnTroughRight.Click
        If main.ActiveTab() Is Nothing Then Return
        Dim pTlimit As Double
        If ckbPTlimit.Checked Then
            'get pTlimit should give is value
            If Not updatePTlimitTxt(pTlimit) Then Exit Sub
        End If
        Dim xpos As Double
        With main.ActiveTab()
            If .ActiveCursor Is Nothing Then Exit Sub

            If ckbPTlimit.Checked Then
                xpos = main.activeXYplot.troughRightx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                      .ActiveCursor.sweep,
                                                      .ActiveCursor.x,
                                                      pTlimit,
                                                      Convert.ToInt32(nudNoiseSuppression.Value))
            Else
                xpos = main.activeXYplot.troughRightx(
                    main.activeXYplot.CurveList(.ActiveCursor.curveIDX),
                                                      .ActiveCursor.sweep,
                                                      .ActiveCursor.x,
                                                      Double.PositiveInfinity,
                                                      Convert.ToInt32(nudNoiseSuppression.Value))

            End If

            .ActiveCursor.MoveToXvalueInSweep(xpos, .ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
        End With
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Moves the active cursor to the x typed in txtXtarget, clamped to the curve's x range. With a
    ''' range of 0 to 10, an entry of 12 becomes 10 and an entry of -3 becomes 0.
    ''' </summary>
    Private Sub btnSetX_Click(ByVal eventSender As System.Object,
                              ByVal eventArgs As System.EventArgs) _
        Handles btnSetX.Click
        If main.ActiveTab() Is Nothing Then Return

        Dim value As Double
        'parse value from text in txtXtarget
        With main.ActiveTab()
            If .ActiveCursor Is Nothing Then Exit Sub
            If IO.parseEng(Me.txtXtarget.Text, value) Then
                value = Math.Min(main.activeXYplot.CurveList(.ActiveCursor.curveIDX).xrange.max, value)
                value = Math.Max(main.activeXYplot.CurveList(.ActiveCursor.curveIDX).xrange.min, value)
                .ActiveCursor.MoveToXvalueInSweep(value, .ActiveCursor.sweep)

                Me.txtXtarget.BackColor = Color.White
            Else
                ' An entry that cannot be parsed only marks the box light yellow. The cursor stays
                ' where it is and nothing is redrawn.
                Me.txtXtarget.BackColor = Color.LightYellow

                Exit Sub
            End If


            main.UpdateCursors()
            UpdateCursorInfoBoxes()
        End With
        getValuesFromGraph()

    End Sub

    ''' <summary>
    ''' Toggles between cursor 1 and cursor 2; any index other than 1 switches to 1. Only the form
    ''' is refreshed, to show the newly active cursor.
    ''' </summary>
    Private Sub btnSelectCursor_Click(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.EventArgs) _
       Handles btnSelectCursor.Click
        If main.ActiveTab() Is Nothing Then Return
        If main.ActiveTab.ActiveCursorIndex = 1 Then
            main.ActiveTab.ActiveCursorIndex = 2
        Else
            main.ActiveTab.ActiveCursorIndex = 1
        End If
        Me.getValuesFromGraph()

    End Sub

    ''' <summary>
    ''' Writes the chosen size through SetCursorLength and redraws. getValuesFromGraph later reads
    ''' the size back from the same image width.
    ''' </summary>
    Private Sub cmbSize_SelectedIndexChanged(ByVal eventSender As System.Object,
                                             ByVal eventArgs As System.EventArgs) Handles cmbSize.SelectedIndexChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        SetCursorLength(main.ActiveTab.ActiveCursor, cmbSize.SelectedIndex)

        main.UpdateCursors(main.ActiveTab)
    End Sub



    ''' <summary>
    ''' Sets the horizontal cursor image width from a combo index and gives the vertical image the
    ''' same height, so both arms have equal length. Index 2 gives 40 by 40; any index outside 0 to
    ''' 3, including -1, gives 4000.
    ''' </summary>
    Friend Sub SetCursorLength(ByVal cursor1 As CursorXY, ByVal size As Integer)
        With cursor1
            Select Case size

                Case 0
                    .picboxH.Width = 10
                Case 1
                    .picboxH.Width = 20
                Case 2
                    .picboxH.Width = 40
                Case 3
                    .picboxH.Width = 80
                Case Else
                    .picboxH.Width = 4000
            End Select
            .picboxV.Height = .picboxH.Width
        End With


    End Sub


    Private Sub ckbRelativeInStatusBar_CheckedChanged(ByVal eventSender As System.Object,
                                             ByVal eventArgs As System.EventArgs) Handles ckbRelativeInStatusBar.CheckedChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.ActiveCursor.relativeStatusBar = ckbRelativeInStatusBar.Checked
        main.UpdateCursors(main.ActiveTab)
        getValuesFromGraph()

    End Sub


    ''' <summary>
    ''' Converts the combo position back to a CurveList index through the map, since hidden or
    ''' unlisted curves make the two differ. It then moves the cursor onto that curve at its clamped
    ''' x.
    ''' </summary>
    Private Sub cmbCurve_SelectedIndexChanged(ByVal eventSender As System.Object,
                                     ByVal eventArgs As System.EventArgs) Handles cmbCurve.SelectedIndexChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        ' SelectedIndex is -1 when nothing is selected. A position past the end of the map would
        ' have no curve index to look up.
        If cmbCurve.SelectedIndex < 0 Or cmbCurve.SelectedIndex > CurvemapToCursorSelection.Count - 1 Then Return

        Dim index As Integer = CurvemapToCursorSelection(cmbCurve.SelectedIndex)
        SetActiveCursorToCurveNumber(index)

        main.ActiveTab.ActiveCursor.MoveToXvalueInSweep(main.ActiveTab.ActiveCursor.x)
        main.UpdateCursors(main.ActiveTab)
        UpdateCursorInfoBoxes()

    End Sub

    ''' <summary>
    ''' Clamps index into 0 to CurveList.Count - 1, makes that the active cursor's curve, and pulls
    ''' the cursor's x into the new curve's x range. For example, index 7 with 5 curves selects
    ''' curve 4, and x = 12 on a curve spanning 0 to 10 becomes 10.
    ''' </summary>
    Friend Sub SetActiveCursorToCurveNumber(ByVal index As Integer)
        Dim activeTab As xyPlotTab = main.ActiveTab
        index = Math.Max(0, index)
        index = Math.Min(activeTab.xyGraph.CurveList.Count - 1, index)
        activeTab.ActiveCursor.curveIDX = index
        activeTab.ActiveCursor.x = Math.Min(activeTab.ActiveCursor.x, activeTab.xyGraph.CurveList(activeTab.ActiveCursor.curveIDX).xrange.max)
        activeTab.ActiveCursor.x = Math.Max(activeTab.ActiveCursor.x, activeTab.xyGraph.CurveList(activeTab.ActiveCursor.curveIDX).xrange.min)
        activeTab = Nothing

    End Sub
    ''' <summary>
    ''' Only the form is refreshed, which enables or clears ckbLockToSweep; the plot is not redrawn
    ''' here.
    ''' </summary>
    Private Sub ckbLockToCurve_CheckedChanged(ByVal eventSender As System.Object,
                                    ByVal eventArgs As System.EventArgs) Handles ckbLockToCurve.CheckedChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.ActiveCursor.lockToCurve = ckbLockToCurve.Checked
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Stores the combo index as labelLocation, the same value getValuesFromGraph writes back into
    ''' SelectedIndex.
    ''' </summary>
    Private Sub cmbLabelLocation_SelectedIndexChanged(ByVal eventSender As System.Object,
                                   ByVal eventArgs As System.EventArgs) Handles cmbLabelLocation.SelectedIndexChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.ActiveCursor.labelLocation = cmbLabelLocation.SelectedIndex
        main.UpdateCursors(main.ActiveTab)
    End Sub

    ''' <summary>
    ''' Automatic label placement is written to Cursor1 and Cursor2 alike, not just the active
    ''' cursor. The refresh then enables or disables cmbLabelLocation.
    ''' </summary>
    Private Sub ckbAutoLabelLoc_CheckedChanged(ByVal eventSender As System.Object,
                              ByVal eventArgs As System.EventArgs) Handles ckbAutoLabelLoc.CheckedChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.Cursor1.autoLabelLocation = ckbAutoLabelLoc.Checked
        main.ActiveTab.Cursor2.autoLabelLocation = ckbAutoLabelLoc.Checked
        main.UpdateCursors(main.ActiveTab)
        Me.getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' If the selected item cannot be converted to Integer, labelFontSize keeps its old value, but
    ''' the redraw still runs.
    ''' </summary>
    Private Sub cmbLabelFontSize_SelectedIndexChanged(ByVal eventSender As System.Object,
                                  ByVal eventArgs As System.EventArgs) Handles cmbLabelFontSize.SelectedIndexChanged
        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        Try
            main.ActiveTab.ActiveCursor.labelFontSize = CType(cmbLabelFontSize.SelectedItem, Integer)
        Catch ex As Exception
        End Try
        main.UpdateCursors(main.ActiveTab)
    End Sub


    Private Sub ckbShowCurve_CheckedChanged(ByVal eventSender As System.Object,
                                    ByVal eventArgs As System.EventArgs) Handles ckbShowCurve.CheckedChanged

        If main.ActiveTab() Is Nothing Then Return
        If updatingControls Then Exit Sub
        main.ActiveTab.ActiveCursor.showCurveInLabel = ckbShowCurve.Checked
        main.UpdateCursors(main.ActiveTab)

    End Sub


    Private Sub btnPixelLeft_Click(ByVal eventSender As System.Object,
               ByVal eventArgs As System.EventArgs) Handles btnPixelLeft.Click
        Me.MoveActiveCursorPixelLeft()
    End Sub

    ''' <summary>
    ''' Moves the active cursor one pixel left. x is converted to a pixel, decremented and converted
    ''' back. The resulting pixel is then clamped between the pixels of the plot's Xrange min and
    ''' max and converted again with Pix2xFloat. If x sits at pixel 100 the target is 99, but if
    ''' Xrange.min maps to 100 the cursor stays at 100.
    ''' </summary>
    Friend Sub MoveActiveCursorPixelLeft()
        If main.ActiveTab() Is Nothing Then Return
        Dim xpos, pix As Double

        With main.ActiveTab.ActiveCursor
            xpos = .XYgraph.Pix2x(.XYgraph.x2pix(.x) - 1)
            pix = .XYgraph.x2pix(xpos)
            xpos = .XYgraph.Pix2xFloat(Math.Min(Math.Max(pix, .XYgraph.x2pix(.XYgraph.Xrange.min)), .XYgraph.x2pix(.XYgraph.Xrange.max)))
            .MoveToXvalueInSweep(xpos, .sweep)
        End With

        main.UpdateCursors(main.ActiveTab)
        getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Delegates to MoveActiveCursorPixelRight, the right-hand counterpart of the pixel-left move.
    ''' </summary>
    Private Sub btnPixelRight_Click(ByVal eventSender As System.Object,
         ByVal eventArgs As System.EventArgs) Handles btnPixelRight.Click
        MoveActiveCursorPixelRight()
    End Sub


End Class
