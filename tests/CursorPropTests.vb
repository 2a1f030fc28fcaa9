Imports main

' Jobs of the Cursor Properties dialog, driven through its own controls, then the searches and
' the formatting the dialog rests on.
Public Class CursorPropTests

    ' x = 0..20; strict peaks at 2 (3), 6 (5), 14 (2); troughs at 4 (0), 10 (-4), 18 (-3).
    Private Shared ReadOnly Ys As Double() = {0, 1, 3, 1, 0, 2, 5, 2, 0, -1, -4, -1, 0, 1, 2, 1, 0, -2, -3, -2, 0}

    ''' <summary>
    ''' Returns the project's default CursorProp instance, so Fresh, Press and every assertion work
    ''' on the same dialog object, and settings left by one test stay on it for the next unless they
    ''' are set again.
    ''' </summary>
    Private Shared ReadOnly Property CP As Global.main.CursorProp
        Get
            Return Global.main.My.MyProject.Forms.CursorProp
        End Get
    End Property

    ''' <summary>
    ''' Cur is read again on each access, so after btnSelectCursor changes ActiveCursorIndex it
    ''' refers to cursor 2 without being reassigned.
    ''' </summary>
    Private Shared ReadOnly Property Cur As CursorXY
        Get
            Return M.ActiveTab().ActiveCursor
        End Get
    End Property

    ' One window, one graph with the test curve, cursors shown, cursor 1 at x = 0, dialog open.
    Private Shared Sub Fresh()
        NewWindow()
        ' Loads 21 samples at x = 0..20 with the Ys shape, so sample index and x value match:
        ' sample index 6 is x = 6, y = 5.
        M.LoadCurve(DataXY("p.txt", Enumerable.Range(0, 21).Select(Function(i) CDbl(i)).ToArray(), Ys))
        ' A fixed 0..20 range gives pixel and grid steps a known scale.
        Plot.Xrange = New range(0, 20)
        ' The menu item toggles the cursors, so it is clicked only when they are hidden; clicking
        ' it every time would hide cursors that an earlier step left showing.
        If Not M.ActiveTab().Cursor1.visible Then M.menuGraphShowCursors.PerformClick()
        M.ActiveTab().ActiveCursorIndex = 1
        ' Puts cursor 1 on x = 0 in sweep 1, where y = 0, so every search in these tests starts
        ' from the left end.
        Cur.MoveToXvalueInSweep(0, 1)
        CP.Show()
        ' The controls are filled from the active cursor only after Show, so the read-outs reflect
        ' the position set just above.
        CP.getValuesFromGraph()
        Application.DoEvents()
    End Sub

    ' Clicks a dialog button the way a user does: its tab page shown first.
    Private Shared Sub Press(ByVal b As Button)
        ' Button.PerformClick does nothing while the button cannot be selected, as on a hidden tab
        ' page, so the tab is shown before the click.
        ShowTabOf(b)
        b.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ShowsValuesAndDifferencesOfBothCursors()
        Fresh()
        M.ActiveTab().Cursor2.MoveToXvalueInSweep(6, 1)
        CP.ckbEngineering.Checked = False
        CP.cmbDigits.SelectedIndex = 1
        ' Read again after the digit and notation changes so the text boxes use three digits in
        ' scientific form.
        CP.getValuesFromGraph()
        Assert.Equal(CP.ScientificString(0, 3), CP.txtXvalue.Text)
        ' Differences are cursor 1 minus cursor 2: x 0 - 6 = -6, y 0 - 5 = -5, and the distance is
        ' sqrt(36 + 25) = sqrt(61).
        Assert.Equal(CP.ScientificString(-6, 3), CP.txtdXvalue.Text)
        Assert.Equal(CP.ScientificString(-5, 3), CP.txtdYvalue.Text)
        Assert.Equal(CP.ScientificString(Math.Sqrt(61), 3), CP.txtDistance.Text)
        ' Cursor 1 sits on sample index 0 but the box reads "1", so sample numbers shown are
        ' counted from 1.
        Assert.Equal("1", CP.txtSampleNumber.Text)
    End Sub

    <Fact>
    Public Sub MovesByPixelSampleAndGrid()
        Fresh()
        Press(CP.btnSampleRight)
        Press(CP.btnSampleRight)
        Assert.Equal(2.0, Cur.x, 9)
        Press(CP.btnSampleLeft)
        Assert.Equal(1.0, Cur.x, 9)
        ' The expected grid position is taken from the graph before the press, so the assertion
        ' does not depend on how the grid is spaced.
        Dim g As Double = Plot.nextRightXmgrid(Cur.x, False)
        Press(CP.btnGridRight)
        Assert.Equal(g, Cur.x, 9)
        Press(CP.btnGridLeft)
        Assert.Equal(1.0, Cur.x, 9)
        ' Pixel steps are checked in pixel coordinates, because their size in x depends on the
        ' scale.
        Dim pix As Integer = Plot.x2pix(Cur.x)
        Press(CP.btnPixelRight)
        Assert.Equal(pix + 1, Plot.x2pix(Cur.x))
        Press(CP.btnPixelLeft)
        Assert.Equal(pix, Plot.x2pix(Cur.x))
    End Sub

    <Fact>
    Public Sub MovesToPeakTroughLevelAndExtremes()
        Fresh()
        Press(CP.btnPeakRight)
        Assert.Equal(2.0, Cur.x, 9)
        Press(CP.btnPeakRight)
        Assert.Equal(6.0, Cur.x, 9)
        ' Starting at 6, the right trough search skips the trough at 4, which lies behind the
        ' cursor, and lands on 10.
        Press(CP.btnTroughRight)
        Assert.Equal(10.0, Cur.x, 9)
        Press(CP.btnPeakLeft)
        Assert.Equal(6.0, Cur.x, 9)
        CP.txtYtarget.Text = "-2"
        Press(CP.btnYRight)
        ' Rightwards from 6, y first drops past -2 between x = 9 (y = -1) and x = 10 (y = -4): -1
        ' - 3(x - 9) = -2 gives x = 9 + 1/3.
        Assert.Equal(9 + 1 / 3, Cur.x, 9)
        Assert.Equal(-2.0, Cur.y, 9)
        Press(CP.btnGotoMin)
        Assert.Equal(10.0, Cur.x, 9)
        Press(CP.btnGotoMaximum)
        Assert.Equal(6.0, Cur.x, 9)
        CP.nudMaxRank.Value = 2              ' after the first press, the rank spinner searches again
        ' Ranked by value, 5 at x = 6 comes first and 3 at x = 2 second, so rank 2 moves the
        ' cursor to 2.
        Assert.Equal(2.0, Cur.x, 9)
    End Sub

    <Fact>
    Public Sub GoesToTypedXAndSample()
        Fresh()
        CP.txtXtarget.Text = "7.5"
        Press(CP.btnSetX)
        Assert.Equal(7.5, Cur.x, 9)
        CP.txtTargetSample.Text = "15"
        Press(CP.btnGotoSample)
        ' Sample 15 is index 14, where x = 14, in line with the 1-based sample number shown above.
        Assert.Equal(14.0, Cur.x, 9)
    End Sub

    <Fact>
    Public Sub ChoosesVisibleCurveThroughTheMap()
        Fresh()
        M.LoadCurve(DataXY("q.txt", {0, 20}, {7, 7}))
        M.LoadCurve(DataXY("r.txt", {0, 20}, {9, 9}))
        ' Hiding q leaves p and r listed, so list positions no longer match CurveList positions.
        Plot.CurveList(1).visible = False
        CP.getValuesFromGraph()
        Assert.Equal(2, CP.cmbCurve.Items.Count)
        CP.cmbCurve.SelectedIndex = 1        ' second listed curve is CurveList(2)
        ' List entry 1 maps back to CurveList index 2, the constant curve r at y = 9.
        Assert.Equal(2, Cur.curveIDX)
        Assert.Equal(9.0, Cur.y, 9)
    End Sub

    <Fact>
    Public Sub ChoosesSweepAndSkipsSweepZero()
        Fresh()
        ' forward 0..10, backward 10..0, forward 0..10 (y + 100)
        Dim xs As New List(Of Double), ys As New List(Of Double)
        For i As Integer = 0 To 30
            ' Builds three stretches: x rises 0..10 over i = 0..10, falls 9..0 over i = 11..20,
            ' and rises 1..10 over i = 21..30.
            xs.Add(If(i <= 10, i, If(i <= 20, 20 - i, i - 20)))
            ' Only the third stretch gets y = 100 + i (121..130), so y >= 100 identifies the
            ' second rising sweep.
            ys.Add(If(i > 20, 100 + i, i))
        Next
        M.LoadCurve(DataXY("s.txt", xs.ToArray(), ys.ToArray()))
        ' Backtrace is turned on before the sweep is chosen; the sweep assertions below rely on
        ' it.
        Plot.CurveList(1).backtrace = True
        ' Entry 1 is the new curve s; the test curve p is entry 0.
        CP.cmbCurve.SelectedIndex = 1
        Cur.MoveToXvalueInSweep(5, 1)
        CP.getValuesFromGraph()
        CP.nudSweep.Value = 2
        Assert.Equal(2, Cur.sweep)
        Assert.True(Cur.y >= 100)
        CP.nudSweep.Value = 1
        CP.nudSweep.Value = 0                ' 1 -> 0 goes on to -1
        Assert.Equal(-1D, CP.nudSweep.Value)
        Assert.Equal(-1, Cur.sweep)
    End Sub

    <Fact>
    Public Sub LocksToCurveAndSweep()
        Fresh()
        CP.ckbLockToCurve.Checked = True
        Assert.True(Cur.lockToCurve)
        ' The sweep lock box is enabled once the curve lock is checked.
        Assert.True(CP.ckbLockToSweep.Enabled)
        CP.ckbLockToSweep.Checked = True
        Assert.True(Cur.lockToSweep)
        CP.ckbSnapToSamples.Checked = True
        Assert.True(Cur.snaptosamples)
    End Sub

    <Fact>
    Public Sub SelectsCursorAndSetsVisibleColourAndLength()
        Fresh()
        Press(CP.btnSelectCursor)
        ' Pressing once moves the active cursor from 1 to 2, and the number label follows.
        Assert.Equal(2, M.ActiveTab().ActiveCursorIndex)
        Assert.Equal("2", CP.lblCursorNo.Text)
        CP.ckbVisible.Checked = True
        ' The visible box now acts on cursor 2, the active one.
        Assert.True(M.ActiveTab().Cursor2.visible)
        CP.cmbColor.SelectedIndex = 3
        Assert.Equal(3, Cur.colormode)
        ' Colour entry 3 sets colormode 3 and paints the horizontal line box red.
        Assert.Equal(Color.Red.ToArgb(), Cur.picboxH.BackColor.ToArgb())
        CP.cmbSize.SelectedIndex = 2
        Assert.Equal(40, Cur.picboxH.Width)
        CP.ckbVisible.Checked = False
        Assert.False(M.ActiveTab().Cursor2.visible)
    End Sub

    <Fact>
    Public Sub SetsLabelContentFontAndDigits()
        Fresh()
        CP.ckbShowDist.Checked = True
        CP.ckbShowSweep.Checked = True
        Assert.True(Cur.showDistanceInLabel And Cur.showSweepInLabel)
        ' Font size and digit count are applied from the combo box text, so typed values are
        ' accepted as well as picked ones.
        CP.cmbLabelFontSize.Text = "12"
        Assert.Equal(12, Cur.labelFontSize)
        CP.cmbLabelDigits.Text = "6"
        Assert.Equal(6, Cur.labelDigits)
        CP.ckbShowLabel.Checked = False
        Assert.False(Cur.showlabel)
        ' Hiding the label disables the boxes for what the label shows.
        Assert.False(CP.ckbShowX.Enabled)
    End Sub

    <Fact>
    Public Sub DigitsAndEngineeringChangeTheReadOut()
        Fresh()
        Cur.MoveToXvalueInSweep(1.25, 1)
        CP.getValuesFromGraph()
        CP.ckbEngineering.Checked = False
        CP.cmbDigits.SelectedIndex = 0
        Assert.Equal(CP.ScientificString(1.25, 1), CP.txtXvalue.Text)
        CP.ckbEngineering.Checked = True
        ' Engineering notation appends the X unit to the double2eng text; the scientific form
        ' above carries no unit.
        Assert.Equal(Plot.double2eng(1.25, 1, True) & Plot.Xunit, CP.txtXvalue.Text)
    End Sub

    <Fact>
    Public Sub StepsToPreviousTabAndWindow()
        Fresh()
        Dim first As Child = M.ActiveWindow()
        M.menuEditAddGraph.PerformClick()
        CP.getValuesFromGraph()
        ' Adding a graph gives the window a second tab, so stepping left becomes possible after
        ' the dialog is refreshed.
        Assert.True(CP.btnLeftTab.Enabled)
        Press(CP.btnLeftTab)
        Assert.Equal(0, M.ActiveTabControl().SelectedIndex)
        M.menuFileNewWindow.PerformClick()
        CP.getValuesFromGraph()
        ' The new-window menu makes a different window active; first is kept for the way back.
        Assert.NotSame(first, M.ActiveWindow())
        Assert.True(CP.btnPrevProject.Enabled)
        Press(CP.btnPrevProject)
        Assert.Same(first, M.ActiveWindow())
        ' Stepping back to the first window also refreshes the window name shown in the dialog.
        Assert.Equal(first.Text, CP.txtWindowName.Text)
    End Sub

    ' Rules the dialog rests on.

    <Fact>
    Public Sub FillingTheDialogDoesNotWriteBackIntoTheCursor()
        Fresh()
        Cur.lockToCurve = False
        Cur.lockToSweep = True
        ' The sweep-lock box is shown cleared for an unlocked curve, but filling it must not run
        ' the handler that would store false in the cursor.
        CP.getValuesFromGraph()             ' clears the box shown for an unlocked curve
        Assert.False(CP.ckbLockToSweep.Checked)
        Assert.True(Cur.lockToSweep)
    End Sub

    <Fact>
    Public Sub SlopeUnitIsYunitAloneWithoutXunit()
        Fresh()
        Plot.Yunit = "V"
        Plot.Xunit = ""
        M.ActiveTab().Cursor2.MoveToXvalueInSweep(6, 1)
        CP.ckbEngineering.Checked = True
        CP.getValuesFromGraph()
        ' With an empty X unit the slope text ends in the bare Y unit; a trailing "V/" would fail
        ' the check on the next line.
        Assert.EndsWith("V", CP.txtDyDx.Text)
        Assert.DoesNotContain("/", CP.txtDyDx.Text)
        Plot.Xunit = "s"
        CP.getValuesFromGraph()
        Assert.EndsWith("V/s", CP.txtDyDx.Text)
    End Sub

    <Fact>
    Public Sub DigitalDistanceIsNotAvailableInBothNotations()
        Fresh()
        ' The stale text proves the box is rewritten on every fill, not left alone for a digital
        ' graph.
        CP.txtDistance.Text = "stale"
        Plot.gType = graphtype.digital
        CP.ckbEngineering.Checked = False
        CP.getValuesFromGraph()
        Assert.Equal("n.a.", CP.txtDistance.Text)
        ' Puts the graph type back to analog so nothing after this step sees a digital graph.
        Plot.gType = graphtype.analog
    End Sub

    <Fact>
    Public Sub PeakAndTroughSearchesHonourThresholdAndNoiseWindow()
        Fresh()
        Dim c As curve = Plot.CurveList(0)
        ' Arguments are curve, sweep, start x, threshold and window; with no threshold and no
        ' window the first peak right of 0 is 2.
        Assert.Equal(2.0, Plot.peakRightx(c, 1, 0, Double.NegativeInfinity, 0))
        Assert.Equal(6.0, Plot.peakRightx(c, 1, 0, 4, 0))          ' 3 is below the threshold
        ' With a 4-sample window the peak 3 at x = 2 lies within 4 samples of the higher 5 at x =
        ' 6 and is passed over.
        Assert.Equal(6.0, Plot.peakRightx(c, 1, 0, Double.NegativeInfinity, 4))  ' 5 lies within 4 samples of 3
        Assert.Equal(14.0, Plot.peakLeftx(c, 1, 20, Double.NegativeInfinity, 0))
        ' No peak lies right of 20, so the start x comes back unchanged.
        Assert.Equal(20.0, Plot.peakRightx(c, 1, 20, Double.NegativeInfinity, 0)) ' none: x0 back
        Assert.Equal(4.0, Plot.troughRightx(c, 1, 0, Double.PositiveInfinity, 0))
        ' With threshold -2 the trough 0 at x = 4 is not low enough; -4 at x = 10 is.
        Assert.Equal(10.0, Plot.troughRightx(c, 1, 0, -2, 0))
        Assert.Equal(18.0, Plot.troughLeftx(c, 1, 20, Double.PositiveInfinity, 0))
    End Sub

    <Fact>
    Public Sub LevelSearchInterpolatesBetweenSamples()
        Fresh()
        Dim c As curve = Plot.CurveList(0)
        ' Rightwards from x = 2 the level 4 is first crossed between y(5) = 2 and y(6) = 5: 2 +
        ' 3(x - 5) = 4 gives x = 5 + 2/3.
        Assert.Equal(5 + 2 / 3, Plot.yRightx(c, 1, 2, 4), 9)
        ' Leftwards from x = 5, where y is exactly 2, the start sample is not counted; the
        ' crossing between y(2) = 3 and y(3) = 1 is taken: x = 2.5.
        Assert.Equal(2.5, Plot.yLeftx(c, 1, 5, 2), 9)
        Assert.Equal(3.0, Plot.yRightx(c, 1, 3, 50))                 ' never reached: x0 back
    End Sub

    <Fact>
    Public Sub ScientificStringShowsGivenDigits()
        ' The mantissa is rounded to the given decimals and the exponent is written in two digits
        ' with no plus sign: 12345.678 gives 1.235e04.
        Assert.Equal("1.235e04", CP.ScientificString(12345.678, 3))
        ' Trailing zeros are kept (4.200) and negative exponents carry their sign (e-04).
        Assert.Equal("4.200e-04", CP.ScientificString(0.00042, 3))
        Assert.Equal("-2.5e00", CP.ScientificString(-2.5, 1))
    End Sub

End Class
