''' <summary>
''' Screen cursor built from three picture boxes: horizontal bar, vertical bar and label. Its
''' position is held as the pair of sample indices around x in one sweep of one curve.
''' </summary>
Public Class CursorXY
    Inherits cursorXYproperties

    Public picboxH As PictureBox
    Public picboxV As PictureBox
    Public picboxL As PictureBox
    Public labelTextX As String
    Public labelTextY As String
    Public labelTextDX As String
    Public labelTextDY As String
    Public labelTextDistance As String
    Public labelTextSweep As String
    Public labelTextSample As String
    Public labelTextSlope As String
    Public labelTextFrequency As String
    Public labelTextDYDX As String
    Public statusTextX As String
    Public statusTextY As String
    Public XYgraph As XYplot ' Graph to which this cursor relates
    Public XYtab As xyPlotTab   ' Tab that has this Graph

    Public Sub SetInitialPosition()
        ' Only a cursor that has never been placed is positioned. Later calls keep the user's
        ' position, and copies carry the flag along.
        If virgin = False Then Exit Sub
        If XYgraph Is Nothing Then Exit Sub
        ' Make sure curve index is valid
        CheckCursorSettings()
        Dim newx As Double
        ' "Cursor 1" starts at the left edge of the x range and every other cursor at the right
        ' edge, so the two do not overlap.
        If name = "Cursor 1" Then
            newx = XYgraph.xRangeMin
        Else
            newx = XYgraph.xRangeMax
        End If
        MoveToXvalueInSweep(newx)
        virgin = False
    End Sub
    Sub SetToVisibleCurveSweepMove()
        ' Check if cursor on visible curve and maybe change
        CheckCursorSettings()
        MoveToXvalueInSweep(x)
    End Sub

    Private Sub CheckCursorSettings()
        ' Check that current curve index of cursor is valid and visible
        ' If not, find other visible curve and set sweep
        ' Check if cursor is on a visible curve, if yes, OK
        ' Else, find a visible curve and check sweeps, change if needed
        ' If no visible curve found, return visible = false
        ' If only one sweep visible, need to set correct sweep
        If XYgraph Is Nothing Then
            ' Assigning visible runs the property setter, so this also hides the picture boxes and
            ' may hand the active cursor to the other one.
            visible = False
            Exit Sub
        End If ' Graph points to valid XYPlot
        ' Clamps a stale index to the last curve. An empty list gives -1, which the next check
        ' catches.
        curveIDX = Math.Min(curveIDX, XYgraph.CurveList.Count - 1)
        If curveIDX < 0 Then
            visible = False
            Exit Sub
        End If ' End if, no curves
        ' Check if current curve selected has traces
        Dim curve As curve = XYgraph.CurveList.Item(curveIDX)
        If ((curve.visible = True) And (((curve.forwardtrace = True) And (curve.posSweepStartIdx.Count > 0)) Or ((curve.backtrace = True) And (curve.negSweepStartIdx.Count > 0)))) Then
            ' Cursor's current curve selected OK
            ' Check that sweep direction is OK
        Else ' Try to find visible curve
            Dim curveFound As Boolean = False
            Dim c As Integer
            ' Takes the first curve in list order that is visible, has at least two samples and
            ' has a shown trace direction with sweeps.
            For c = 0 To XYgraph.CurveList.Count - 1
                Dim curvetemp As curve = XYgraph.CurveList.Item(c)
                ' Check if curve is visible and has traces
                If curvetemp.visible = False Then Continue For
                If curvetemp.samples < 2 Then Continue For
                If ((curvetemp.forwardtrace = False) And (curvetemp.backtrace = False)) Then Continue For
                ' A curve showing only its backward trace needs negative sweeps, and one showing
                ' only its forward trace needs positive sweeps.
                If ((curvetemp.forwardtrace = False) And (curvetemp.negSweepStartIdx.Count = 0)) Then
                    Continue For
                End If
                If ((curvetemp.backtrace = False) And (curvetemp.posSweepStartIdx.Count = 0)) Then
                    Continue For
                End If
                ' Try to find visible curve with traces visible
                curveIDX = c
                curveFound = True
                Exit For
            Next
            If curveFound = False Then
                visible = False ' No curve with visible traces found, cursor hidden
                Exit Sub
            End If
        End If
        ' Now, curveIDX points to curve where cursor will be
        Dim curve2 As curve = XYgraph.CurveList.Item(curveIDX)
        ' Check that sweep is OK
        If (sweep > 0) And (curve2.posSweepStartIdx.Count > 0) And (curve2.forwardtrace = True) Then
            ' Everything OK, sweep and trace are present
            Exit Sub
        End If
        If (sweep < 0) And (curve2.negSweepStartIdx.Count > 0) And (curve2.backtrace = True) Then
            ' Everything OK, sweep and trace are present
            Exit Sub
        End If
        ' Try to change sweep
        If ((curve2.forwardtrace = False) Or (curve2.posSweepStartIdx.Count = 0)) Then
            If ((curve2.negSweepStartIdx.Count > 0) And (curve2.backtrace = True)) Then
                sweep = -1
            Else
                visible = False
            End If
            Exit Sub
        End If
        ' Now, trace forward exists
        If ((curve2.backtrace = False) Or (curve2.negSweepStartIdx.Count = 0)) Then
            If ((curve2.posSweepStartIdx.Count > 0) And (curve2.forwardtrace = True)) Then
                sweep = 1
            Else
                visible = False
            End If
            Exit Sub
        End If
        ' Reached only when both directions are available and sweep is 0. The cursor is then
        ' hidden.
        curve2 = Nothing
        curve = Nothing
        visible = False
    End Sub

    Friend Sub setCursorColor()
        ' Modes 5 and 6 read CurveList(curveIDX), so curveIDX must be a valid index before this is
        ' called.
        Select Case colormode
            Case 0 ' Default, blue
                picboxH.BackColor = Color.Blue
            Case 1 ' Purple
                picboxH.BackColor = Color.FromArgb(230, 0, 230)
            Case 2 ' Green
                picboxH.BackColor = Color.FromArgb(000, 160, 000)
            Case 3 ' Red
                picboxH.BackColor = Color.Red
            Case 4 ' Background colors
                If XYgraph.InvertBackground = True Then
                    picboxH.BackColor = Color.White
                Else
                    picboxH.BackColor = Color.Black
                End If
            Case 5 ' Same as current curves color
                picboxH.BackColor = Main.ColorFromNo(XYgraph.CurveList(curveIDX).linecolorno).color
            Case 6 ' Complementary color of current curve
                picboxH.BackColor = XYgraph.ComplementColor(Main.ColorFromNo(XYgraph.CurveList(curveIDX).linecolorno).color, 400, 0)
        End Select
        ' Both bars always share one colour.
        picboxV.BackColor = picboxH.BackColor
    End Sub

    Public ReadOnly Property slope As Double
        Get
            If XYgraph Is Nothing Then Return Double.NaN
            ' If no curves
            If XYgraph.CurveList.Count = 0 Then Return Double.NaN
            ' curveIDX is not range-checked here, so it must be valid whenever the list is not
            ' empty.
            Dim nSample As Integer = XYgraph.CurveList(curveIDX).samples
            If nSample < 2 Then Return Double.NaN
            Dim slopeValue As Double
            ' Equal indices mean the cursor sits exactly on a sample, so a slope is estimated from
            ' its neighbours.
            If (curveSampleNext = curveSamplePrevious) Then
                Dim x0, y0, x1, y1, x2, y2 As Double
                ' Check if graph is digital
                If XYgraph.gType = graphtype.digital Then
                    ' Digital graphs use the step from the previous sample, and at sample 0 the
                    ' slope is 0. Example: (1,2) to (2,5) gives 3.
                    If curveSampleNext = 0 Then Return 0
                    x0 = (XYgraph.CurveList(curveIDX).data(curveSampleNext - 1)).x
                    y0 = (XYgraph.CurveList(curveIDX).data(curveSampleNext - 1)).y
                    x1 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).x
                    y1 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).y
                    ' Samples with equal x give NaN, not a division by zero.
                    If x1 = x0 Then Return Double.NaN
                    slopeValue = (y1 - y0) / (x1 - x0)
                    Return slopeValue
                End If
                ' Check if at first sample
                If curveSampleNext = 0 Then
                    x0 = (XYgraph.CurveList(curveIDX).data(0)).x
                    y0 = (XYgraph.CurveList(curveIDX).data(curveSamplePrevious)).y
                    x1 = (XYgraph.CurveList(curveIDX).data(1)).x
                    y1 = (XYgraph.CurveList(curveIDX).data(1)).y
                    If x1 = x0 Then Return Double.NaN
                    slopeValue = (y1 - y0) / (x1 - x0)
                    Return slopeValue
                End If
                ' At the last sample only the backward difference exists.
                If curveSampleNext = nSample - 1 Then
                    x0 = (XYgraph.CurveList(curveIDX).data(nSample - 2)).x
                    y0 = (XYgraph.CurveList(curveIDX).data(nSample - 2)).y
                    x1 = (XYgraph.CurveList(curveIDX).data(nSample - 1)).x
                    y1 = (XYgraph.CurveList(curveIDX).data(nSample - 1)).y
                    If x1 = x0 Then Return Double.NaN
                    slopeValue = (y1 - y0) / (x1 - x0)
                    Return slopeValue
                End If
                x0 = (XYgraph.CurveList(curveIDX).data(curveSampleNext - 1)).x
                y0 = (XYgraph.CurveList(curveIDX).data(curveSampleNext - 1)).y
                x1 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).x
                y1 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).y
                x2 = (XYgraph.CurveList(curveIDX).data(curveSampleNext + 1)).x
                y2 = (XYgraph.CurveList(curveIDX).data(curveSampleNext + 1)).y
                If (x1 = x0) Or (x2 = x1) Then Return Double.NaN
                ' Slope is average between forward and backward slopes
                Dim sfwd, sbwd As Double
                ' Example: samples (0,0), (1,2), (3,2) give 2 and 0, averaged to 1.
                sfwd = (y1 - y0) / (x1 - x0)
                sbwd = (y2 - y1) / (x2 - x1)
                Return 0.5 * (sfwd + sbwd)
            End If
            ' Return simple two-point slope.
            Dim x3, y3, x4, y4 As Double
            ' Between samples, the slope is that of the chord through the two bracketing samples.
            x3 = (XYgraph.CurveList(curveIDX).data(curveSamplePrevious)).x
            y3 = (XYgraph.CurveList(curveIDX).data(curveSamplePrevious)).y
            x4 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).x
            y4 = (XYgraph.CurveList(curveIDX).data(curveSampleNext)).y
            If x4 = x3 Then Return Double.NaN
            slopeValue = (y4 - y3) / (x4 - x3)
            Return slopeValue
        End Get
    End Property


    Public ReadOnly Property CurveSampleClosest As Integer
        Get
            ' Function returns the sample number that is closest to cursor position (CurveSamplePrevious or CurveSampleNext)
            Dim PrevPix As Double
            Dim NextPix As Double
            Dim xPix As Double
            Dim prevdelta, nextdelta As Double
            Dim g As XYplot = XYgraph
            ' An index past the end of the curve gives sample 0.
            If CurveSamplePrevious > g.CurveList(curveIDX).samples - 1 Then Return 0
            If CurveSampleNext > g.CurveList(curveIDX).samples - 1 Then Return 0
            ' Distances are compared in pixels along x only. On a tie the next sample wins.
            PrevPix = XYgraph.x2pixFloat(g.CurveList(curveIDX).data(CurveSamplePrevious).x)
            NextPix = XYgraph.x2pixFloat(g.CurveList(curveIDX).data(CurveSampleNext).x)
            xPix = XYgraph.x2pixFloat(x)
            prevdelta = Math.Abs(xPix - PrevPix)
            nextdelta = Math.Abs(xPix - NextPix)
            If prevdelta < nextdelta Then
                Return CurveSamplePrevious
            Else
                Return CurveSampleNext
            End If
        End Get
    End Property

    ' Own state: picboxH.Visible reads False while the cursor's tab page is hidden.
    Private m_visible As Boolean = False

    Public Property visible As Boolean
        Get
            Return m_visible
        End Get
        Set(value As Boolean)
            ' Showing a cursor first places it if it has never been placed.
            If value Then SetInitialPosition()
            If value = False Then
                ' Set active cursor index of XYgraph to the other visible cursor
                If name = "Cursor 1" Then
                    If XYtab.Cursor2.visible = True Then XYtab.ActiveCursorIndex = 2
                Else
                    If XYtab.Cursor1.visible = True Then XYtab.ActiveCursorIndex = 1
                End If
            End If
            m_visible = value
            picboxH.Visible = value
            picboxV.Visible = value
            picboxL.Visible = (value And showlabel)
            Main.UpdateActiveGraphMenus()
        End Set
    End Property

    Public Property color As Color
        Get
            Return picboxH.BackColor
        End Get
        Set(value As Color)
            picboxH.BackColor = value
            picboxV.BackColor = value
        End Set
    End Property

    Public Sub New()
        picboxH = New PictureBox
        picboxV = New PictureBox
        picboxL = New PictureBox
        picboxH.Visible = False
        picboxV.Visible = False
        picboxL.Visible = False
        ' Disabled boxes receive no mouse input.
        picboxH.Enabled = False
        picboxV.Enabled = False
        picboxL.Enabled = False
        picboxH.Width = 20
        picboxH.Height = 3
        picboxV.Width = 3
        picboxV.Height = 20
        Select Case Options.cmbCursorLength.SelectedIndex
            Case 0
                picboxH.Width = 10
            Case 1
                picboxH.Width = 20
            Case 2
                picboxH.Width = 40
            Case 3
                picboxH.Width = 80
            Case Else
                picboxH.Width = 4000
        End Select
        ' The vertical bar is as long as the horizontal bar is wide, and as wide as it is thick.
        picboxV.Height = picboxH.Width
        Try
            ' If the width box is not a number, the 3-pixel thickness set above is kept.
            picboxH.Height = CInt(Options.cmbCursorWidth.Text)
            picboxV.Width = picboxH.Height
        Catch ex As Exception
        End Try
        picboxL.Width = 100
        picboxL.Height = 40
        picboxL.BackColor = Color.CadetBlue
        curveIDX = 0
        labelLocation = Options.cmbCursorLabelLocation.SelectedIndex
        autoLabelLocation = Options.ckbCursorAutoLabelLoc.Checked
        trackCursors = False
        relativeStatusBar = False
        showlabel = Options.ckbCursorShowLabel.Checked
        lockToCurve = False
        labelFontSize = 8 ' default
        Try
            Dim labelFontSizeString As String = Options.cmbCursorLabelFontSize.SelectedItem
            ' If the entry cannot be converted, the size stays at 8.
            labelFontSize = CInt(labelFontSizeString)
        Catch ex As Exception

        End Try
        labelDigits = 3
        Try
            Dim temp As String = Options.cmbCursorLabelDigits.SelectedItem
            labelDigits = CInt(temp)
        Catch ex As Exception
        End Try
        showCurveInLabel = Options.ckbCursorShowCurveTitle.Checked
        showSweepInLabel = Options.ckbCursorShowSweep.Checked
        showSampleInLabel = Options.ckbCursorShowSample.Checked
        showNumberInLabel = Options.ckbShowCursorNumber.Checked
        showXinLabel = True
        showYinLabel = True
        snaptosamples = Options.ckbCursorSnapToSamples.Checked
        curveSamplePrevious = 0
        curveSampleNext = 0
        sweep = 1
    End Sub

    Public Sub MoveToClosestSample()
        With XYgraph.CurveList(curveIDX)
            ' Both indices are set to the same sample, so the cursor counts as exactly on it and
            ' slope uses the neighbour formulas.
            x = .data(CurveSampleClosest).x
            y = .data(CurveSampleClosest).y
            curveSampleNext = CurveSampleClosest
            curveSamplePrevious = CurveSampleClosest
        End With
    End Sub
    Public Sub CalcSweepNo()
        ' Derives the sweep from the current interval, the opposite of MoveToXvalueInSweep.
        sweep = XYgraph.CurveList(curveIDX).SweepNumber(curveSamplePrevious, curveSampleNext)
    End Sub

    Sub MoveToXvalueInSweep(ByVal xnew As Double)
        MoveToXvalueInSweep(xnew, sweep)
    End Sub


    Public Sub MoveToXvalueInSweep(ByVal xnew As Double, ByVal TargetSweep As Integer)
        ' Set Cursor to position xnew in given sweep
        ' CurveSamplePrevious, CurveSampleNext, x, y all changed.
        ' CurveSamplePrevious is the index of the leftmost sample of the interval
        ' IF CurveSamplePrevious = CurveSampleNext then the position is at an exact sample
        '   Otherwise (CurveSamplePrevious <> CurriveSampleNext) it is in between
        If curveIDX < 0 Then Exit Sub
        If XYgraph.CurveList.Count < curveIDX + 1 Then Exit Sub
        Dim ftmp, ltmp As Integer
        ' ftmp and ltmp receive the first and last sample index of the sweep. A negative ftmp
        ' leaves the cursor unchanged, including its sweep.
        XYgraph.CurveList(curveIDX).SweepIndexRange(TargetSweep, ftmp, ltmp)
        If ftmp < 0 Then Exit Sub ' Sweep is not present, exit
        sweep = TargetSweep       ' OK, now set new coordinates and indices
        Dim x1, x2, y0 As Double
        With XYgraph.CurveList(curveIDX)
            x1 = .data(ftmp).x
            x2 = .data(ltmp).x
            ' Check if x is outside sweep, if yes, go to first or last sample value
            If ((x1 > xnew) = (x2 > xnew)) Then
                If Math.Abs(x1 - xnew) < Math.Abs(x2 - xnew) Then
                    CurveSamplePrevious = ftmp
                    CurveSampleNext = ftmp
                    x = x1
                    y0 = .data(ftmp).y
                    y = y0
                Else
                    CurveSamplePrevious = ltmp
                    CurveSampleNext = ltmp
                    x = x2
                    y0 = .data(ltmp).y
                    y = y0
                End If
            End If
            ' Loop over curves sweep to see if interval with xnew is found
            Dim i As Integer
            For i = ftmp To ltmp - 1
                x1 = .data(i).x
                x2 = .data(i + 1).x
                ' An interval matches when xnew lies strictly between its ends or equals one of
                ' them.
                If ((x1 > xnew) = (x2 > xnew)) And (x1 <> xnew) And (x2 <> xnew) Then Continue For
                ' OK, found interval
                If x1 = xnew Then
                    CurveSamplePrevious = i
                    CurveSampleNext = i
                ElseIf x2 = xnew Then
                    CurveSamplePrevious = i + 1
                    CurveSampleNext = i + 1
                Else
                    CurveSamplePrevious = i
                    CurveSampleNext = i + 1
                End If

                ' Check if LogX and x in LogRange
                If XYgraph.LogX = True Then
                    If (x1 > 0) And (x2 <= 0) Then xnew = x1
                    If (x1 <= 0) And (x2 > 0) Then xnew = x2
                End If
                ' Check if LogY and y in LogRange
                If XYgraph.LogY = True Then
                    If (.data(i).y > 0) And (.data(i + 1).y <= 0) Then xnew = x1
                    If (.data(i).y <= 0) And (.data(i + 1).y > 0) Then xnew = x2
                End If
                ' Now if not in region with invalid x log, make move
                If (XYgraph.LogX = False) Or (x1 > 0) Or (x2 > 0) Then
                    If (XYgraph.LogY = False) Or (.data(i).y > 0) Or (.data(i + 1).y > 0) Then
                        x = xnew
                        y = XYgraph.ipolYofSweepIndices(xnew, XYgraph.CurveList(curveIDX), TargetSweep, i, i + 1)
                    End If ' if LogY and nonvalid x
                End If ' if LogX and nonvalid x
                ' Only the first matching interval is used, even if the sweep crosses xnew again
                ' later.
                Exit For
            Next
        End With
    End Sub

End Class

''' <summary>
''' Plain cursor state without picture boxes or graph links, so it can be copied between cursors.
''' </summary>
Public Class cursorXYproperties

    Public x As Double
    Public y As Double
    Public curveSamplePrevious As Integer
    Public curveSampleNext As Integer
    Public xpix As Integer
    Public ypix As Integer
    Public curveIDX As Integer
    Public name As String
    Public relativeStatusBar As Boolean
    Public labelLocation As Integer
    Public showlabel As Boolean
    Public autoLabelLocation As Boolean
    Public trackCursors As Boolean
    Public lockToCurve As Boolean
    Public lockToSweep As Boolean
    Public labelFontSize As Integer
    Public labelDigits As Integer
    Public showCurveInLabel As Boolean
    Public showSweepInLabel As Boolean
    Public showSampleInLabel As Boolean
    Public showNumberInLabel As Boolean
    Public showFrequencyInLabel As Boolean
    Public showDistanceInLabel As Boolean
    Public showDXinLabel As Boolean
    Public showDYinLabel As Boolean
    Public showDYDXinLabel As Boolean
    Public showSlopeInLabel As Boolean
    Public showXinLabel As Boolean
    Public showYinLabel As Boolean
    Public colormode As Integer
    Public snaptosamples As Boolean
    Public sweep As Integer
    Public virgin As Boolean = True

    Public Sub New()
    End Sub
    
    Public Overloads Sub copyMyProperties(ByVal toCursorXY As CursorXY)
        ' The cast selects the other overload. Without it the call would pick this overload again
        ' and recurse without end.
        copyMyProperties(CType(toCursorXY, cursorXYproperties))
    End Sub

    ''' <summary>
    ''' Copies only the fields declared here. Picture boxes, label texts and graph links stay as
    ''' they are.
    ''' </summary>
    Public Overloads Sub copyMyProperties(ByVal toCursorXYproperties As cursorXYproperties)
        With toCursorXYproperties
            .x = Me.x
            .y = Me.y
            .curveSamplePrevious = Me.curveSamplePrevious
            .curveSampleNext = Me.curveSampleNext
            .xpix = Me.xpix
            .ypix = Me.ypix
            .curveIDX = Me.curveIDX
            .name = Me.name
            .relativeStatusBar = Me.relativeStatusBar
            .labelLocation = Me.labelLocation
            .showlabel = Me.showlabel
            .autoLabelLocation = Me.autoLabelLocation
            .trackCursors = Me.trackCursors
            .lockToCurve = Me.lockToCurve
            .lockToSweep = Me.lockToSweep
            .labelFontSize = Me.labelFontSize
            .showCurveInLabel = Me.showCurveInLabel
            .showSweepInLabel = Me.showSweepInLabel
            .showSampleInLabel = Me.showSampleInLabel
            .showNumberInLabel = Me.showNumberInLabel
            .showFrequencyInLabel = Me.showFrequencyInLabel
            .showDistanceInLabel = Me.showDistanceInLabel
            .showDXinLabel = Me.showDXinLabel
            .showDYinLabel = Me.showDYinLabel
            .showDYDXinLabel = Me.showDYDXinLabel
            .showSlopeInLabel = Me.showSlopeInLabel
            .showXinLabel = Me.showXinLabel
            .showYinLabel = Me.showYinLabel
            .labelDigits = Me.labelDigits
            .colormode = Me.colormode
            .snaptosamples = Me.snaptosamples
            .sweep = Me.sweep
            .virgin = Me.virgin
        End With
    End Sub

End Class
