' Draws the frame, grid, axis titles and headline of an XY plot on the Graphics g, and maps
' between data values and pixels on linear or logarithmic axes inside the margins. It also
' interpolates a curve's y at a given x by its connect style, picks tick steps and engineering
' prefixes, compares ranges with relative tolerances, and keeps the annotation list Ntes. These
' members share the axis limits x_min, x_max, ymin and ymax, the pixel size xn and yn, the margins
' and the LogX/LogY flags. drawplot relies on x2pix, y2pix and unitPrefix. Interpolation is done
' in pixel space, so a returned value lies on the line as it is drawn on screen.
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class XYplot

#Region " Plot the axis, the grid and the annotation objects "
    ''' <summary>
    ''' Paints in a fixed order: background, then minor grid lines, then major grid lines, then the
    ''' frame border, then the titles. Later drawing covers earlier drawing, so the major lines and
    ''' the border stay visible over the minor lines.
    ''' </summary>
    Private Sub drawplot()

        'init fonts and alignements
        Dim font8 As New Font("Arial", GridFontSz, FontStyle.Regular)
        Dim fontbold As New Font("Arial", XYFontSz, FontStyle.Bold)
        Dim fontbold14 As New Font("Arial", HsFontSz, FontStyle.Bold)
        Dim centh As New StringFormat()
        centh.Alignment = StringAlignment.Center
        centh.LineAlignment = StringAlignment.Near
        Dim leftAligned As New StringFormat()
        leftAligned.Alignment = StringAlignment.Near
        leftAligned.LineAlignment = StringAlignment.Near
        Dim rightAligned As StringFormat = New StringFormat()
        rightAligned.Alignment = StringAlignment.Far
        rightAligned.LineAlignment = StringAlignment.Near
        ' Far line alignment puts the bottom of the text at the given y, so a title drawn with
        ' centv sits above its anchor point.
        Dim centv As New StringFormat()
        centv.Alignment = StringAlignment.Center
        centv.LineAlignment = StringAlignment.Far
        ' Far/Far anchors the text by its bottom-right corner, so the text ends at the given x and
        ' sits above the given y.
        Dim topRight As New StringFormat()
        topRight.Alignment = StringAlignment.Far
        topRight.LineAlignment = StringAlignment.Far

        Dim pen As New Pen(fcol)
        pen.Width = MajorGridLineWidth

        'reset background
        If FrameGraph Then
            ' The outer fill reaches 4 px past every edge; the inner fill then paints only the
            ' plot frame in bcol.
            g.FillRectangle(New SolidBrush(acol), -4, -4, xn + 8, yn + 8)
            g.FillRectangle(New SolidBrush(bcol), x2pix(x_min), y2pix(ymax), x2pix(x_max) - x2pix(x_min), -y2pix(ymax) + y2pix(ymin))
        Else
            ' Without a frame, the whole area, including the margins, gets the plot background
            ' colour bcol.
            g.FillRectangle(New SolidBrush(bcol), -4, -4, xn + 8, yn + 8)
        End If

        ' A zero-width x or y range would divide by zero in the pixel mapping, so only the cleared
        ' background is left in that case.
        If x_min - x_max = 0 Or ymin - ymax = 0 Then Exit Sub

        'plot x and y markers
        If mbottom + mtop < YpixCount And mlow + mright < XpixCount Then
            If m2 Then
                ' Only analog graphs get a log or linear y grid. Any other graph type uses the
                ' fixed y grid for both minor and major lines.
                If gType = graphtype.analog Then
                    If LogY Then
                        'logarithmic
                        PaintMinorGridLines_y_log()
                    Else
                        'linear grid
                        PaintMinorGridLines_y_lin()
                    End If
                Else
                    PaintMinorGridLines_y_fixed()
                End If
            End If
            If m3 Then
                If LogX Then
                    'logarithmic grid
                    PaintMinorGridLines_x_log()
                Else
                    'linear grid
                    PaintMinorGridLines_x_lin()
                End If
            End If
            If gType = graphtype.analog Then
                If LogY Then
                    'logarithmic axis
                    PaintGridLines_y_log()
                Else
                    'linear x2 axis
                    PaintGridLines_y_lin()
                End If
            Else
                PaintGridLines_y_fixed()
            End If
            'linear y2 axis
            If LogX Then
                PaintGridLines_x_log()
            Else
                PaintGridLines_x_lin()
            End If


            'draw border at plot frame
            g.DrawRectangle(pen, x2pix(x_min), y2pix(ymax), x2pix(x_max) - x2pix(x_min), -y2pix(ymax) + y2pix(ymin))
        End If


        'diverse axis units and headline
        Dim sb As SolidBrush
        Dim u, y, t As String
        y = hrs
        t = vs
        ' The unit is appended only if the prefix or unit text is non-empty, which shows as the
        ' wrapped string being longer than the two wrappers alone.
        u = UnitWrapperBegin & unitPrefix(amxd) & hus & UnitWrapperEnd
        If Not UnitsAtAxis And u.Length > UnitWrapperBegin.Length + UnitWrapperEnd.Length Then y = y & u
        u = UnitWrapperBegin & unitPrefix(amyd) & us & UnitWrapperEnd
        If Not UnitsAtAxis And u.Length > UnitWrapperBegin.Length + UnitWrapperEnd.Length Then
            t = t & UnitWrapperBegin & unitPrefix(amyd) & us & UnitWrapperEnd
        End If
        sb = New SolidBrush(fcol)
        If LabelsAtAxisEnds Then
            ' yn - mbottom is the bottom plot edge, as in y2pixFloat; the label goes below the grid
            ' labels.
            g.DrawString(y, fontbold, sb, x2pix(x_max), yn - mbottom + 7 + CInt(1.3 * GridFontSize) + CInt(XYFontSz * 1.5), topRight)
        Else
            ' Centres the x title under the middle of the plot. With centv the text sits above
            ' this y, below the grid labels.
            g.DrawString(y, fontbold, sb, CInt(0.5 * (x2pix(x_max) + x2pix(x_min))), yn - mbottom + 7 + CInt(1.3 * GridFontSize) + CInt(XYFontSz * 1.5), centv)
        End If
        ' currentypos is the y at which a horizontal y title is drawn. It starts at 6 and moves
        ' down by 1.5 headline font heights when a headline is present.
        Dim currentypos As Integer = 6

        If Headline.Length > 0 Then
            g.DrawString(Headline, fontbold14, sb, CInt(0.5 * (x2pix(x_max) + x2pix(x_min))), 2, centh)
            currentypos += CInt(HeadFontSize * 1.5)
        End If
        ' A y-axis title is drawn only for analog graphs.
        If gType = graphtype.analog Then
            If VYlabel Then
                'draw Yaxis units rotated
                Dim ny As Integer
                If LabelsAtAxisEnds Then
                    ny = y2pix(ymax)
                Else
                    ny = CInt(0.5 * (y2pix(ymin) + y2pix(ymax)))
                End If
                If llposition = 13 Then
                    ' When llposition is 13, the rotated title is moved further right by ly1 + 8
                    ' px.
                    g.TranslateTransform(CInt(0.5 * fontbold.Size + ly1 + 8), ny)
                Else
                    g.TranslateTransform(CInt(0.5 * fontbold.Size), ny)
                End If

                ' The rotation turns about the translated origin, so text drawn at (0, 0) runs
                ' upward from ny and its lines grow rightward. With rightAligned the text ends at
                ' the top plot edge; with centh it is centred on ny.
                g.RotateTransform(270)
                Dim th As Drawing.Text.TextRenderingHint
                ' The current hint is saved so it can be restored after the rotated text, which is
                ' rendered with the ClearType option's setting.
                th = g.TextRenderingHint
                If Options.ckbClearType.Checked Then
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                Else
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
                End If
                If LabelsAtAxisEnds Then
                    g.DrawString(t, fontbold, sb, 0, 0, rightAligned)
                Else
                    g.DrawString(t, fontbold, sb, 0, 0, centh)
                End If
                ' Clears every transform on g, not just the rotation.
                g.ResetTransform()
                g.TextRenderingHint = th
            Else
                If LabelsAtAxisEnds Then
                    g.DrawString(t, fontbold, sb, x2pix(x_min), currentypos, leftAligned)
                Else
                    g.DrawString(t, fontbold, sb, CInt(0.5 * (x2pix(x_max) + x2pix(x_min))), currentypos, centh)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 2, 5 or 10 times the power of ten at or below diff/numberOfSteps, which is never
    ''' smaller than that quotient. It also sets nbroftics to 4 for a step of 2 and to 5 otherwise.
    ''' Example: diff 37 and 10 steps give 3.7; the power is 1, dy is 3.7, so the step is 5 with 5
    ''' tics. diff/numberOfSteps must be positive for the logarithm.
    ''' </summary>
    Private Function niceIncrement(ByVal diff As Double, ByVal numberOfSteps As Integer, ByRef nbroftics As Integer) As Double
        'description:
        '   find nice value 0.5,1,2,5,10,20,50 times power of ten that is next higher tham maxdiff/steps
        'arguments:
        '   nbroftics:  suggested number of ticks
        Dim value As Double = diff / numberOfSteps
        ' Int rounds toward negative infinity, so dy always falls in [1, 10).
        Dim step11 As Double = Pow(10, Int(Log10(value)))
        Dim dy As Double = value / step11
        ' The tiny tolerance lets a quotient that lands a rounding hair above 2 (or 5) still count
        ' as 2 (or 5) and not jump to the next step.
        If dy < 2.000000001 Then 'For rounding bug
            step11 = 2.0 * step11
            nbroftics = 4
        ElseIf dy < 5.000000001 Then 'For rounding bug
            step11 = 5.0 * step11
            nbroftics = 5
        Else : step11 = 10.0 * step11
            nbroftics = 5
        End If
        Return step11

    End Function

    ''' <summary>
    ''' Grows a power-of-ten factor until the number of factor-steps across log10(diff) is at most
    ''' numberOfSteps. Example: diff 1e12 with 5 steps: factor 10 gives 12 steps and factor 100
    ''' gives 6, both too many, while factor 1000 gives 4, so 1000 is returned. 4/5 = 0.8 then sets
    ''' nbroftics to 10.
    ''' </summary>
    Private Function niceLogIncrement(ByVal diff As Double, ByVal numberOfSteps As Integer, ByRef nbroftics As Integer) As Double
        'description:
        '   find a factor, a power of ten, whose logarithm divides the logarithm of diff into no more than numberOfSteps steps
        'arguments:
        '   nbroftics:  suggested number of ticks

        ' starting by factor 10
        Dim factor As Double 'could be an array of possible factors
        factor = 10
        Dim exacte As Integer = CInt(Ceiling(Log10(diff)))
        Dim nicee As Integer
        nicee = exacte

        While True
            ' CInt rounds to the nearest integer, with halves going to the even integer. If diff
            ' is below 1 the count is negative and the loop ends at factor 10.
            nicee = CInt(Log10(diff) / Log10(factor))
            If nicee <= numberOfSteps Then Exit While
            Dim hf As Double = factor
            ' The factor runs 10, 100, 1000, and from then on is multiplied by 1000 each time:
            ' 1e6, 1e9 and so on.
            If hf < 50 Then
                factor *= 10.0
            ElseIf hf < 500 Then
                factor *= 10.0
            Else
                factor *= 1000.0
            End If


        End While

        Dim nicestepsizeexact As Double

        ' Because nicee never exceeds numberOfSteps, a ratio of 1 or more happens only when they
        ' are equal, which gives 2 tics; any smaller ratio gives 10.
        nicestepsizeexact = nicee / numberOfSteps

        If nicestepsizeexact < 0.1 Then 'For rounding bug
            nbroftics = 10
        ElseIf nicestepsizeexact < 1 Then 'For rounding bug
            nbroftics = 10
        Else
            nbroftics = 2
        End If
        Return factor

    End Function
#End Region

#Region "Translate x and y pixel into plot units"

    ''' <summary>
    ''' Result is in multiples of amxd, the scale whose prefix labels the x unit. Example: amxd 1e-3
    ''' and x 0.005 give 5.
    ''' </summary>
    Public Function Pix2xu(ByVal xp As Integer) As Double
        Return Pix2x(xp) / amxd
    End Function
    Public Function Pix2yu(ByVal yp As Integer) As Double
        ' Result is in multiples of amyd, the scale whose prefix labels the y unit.
        Return Pix2y(yp) / amyd
    End Function
    ''' <summary>
    ''' Dragging in any direction gives the same range, because the corners are sorted first. The
    ''' upper pixel yp1 gives the larger value y2, since screen y grows downward. Only the axes
    ''' selected by setX and setY are replaced.
    ''' </summary>
    Public Sub ZoomPixelArea(ByVal point1 As Point, ByVal point2 As Point, ByVal setX As Boolean, ByVal setY As Boolean)
        'For interactive zooming
        Dim xp1 As Integer = Min(point1.X, point2.X) 'x pixel
        Dim xp2 As Integer = Max(point1.X, point2.X) 'x pixel
        Dim yp1 As Integer = Min(point1.Y, point2.Y) 'y pixel
        Dim yp2 As Integer = Max(point1.Y, point2.Y) 'y pixel
        Dim x2, x1, y2, y1 As Double 'x and y units

        x1 = Pix2x(xp1)
        x2 = Pix2x(xp2)
        y2 = Pix2y(yp1)
        y1 = Pix2y(yp2)
        If gridCount = 1 Then
        End If
        ' range is assigned field by field without New, so these are fresh locals that are only
        ' handed to Xrange or Yrange when their flag is set.
        Dim _Xrange As range
        Dim _Yrange As range
        _Xrange.min = x1
        _Xrange.max = x2
        _Yrange.min = y1
        _Yrange.max = y2
        If setX Then
            Xrange = _Xrange
        End If
        If setY Then
            Yrange = _Yrange
        End If


    End Sub
    Public Function Pix2x(ByVal xp As Integer) As Double
        Return Pix2xFloat(xp)
    End Function
    ''' <summary>
    ''' Inverse of x2pixFloat: MarginLeft maps to x_min and xn - 1 - MarginRight to x_max. On a log
    ''' axis exponents are interpolated, so x_min and x_max must be positive. Example: x_min 1, x_max 1000,
    ''' 300 px between the margins, 150 px in gives 10^1.5, about 31.6.
    ''' </summary>
    Public Function Pix2xFloat(ByVal xp As Double) As Double
        Dim x As Double
        If LogX Then
            x = 10 ^ (Log10(x_min) + (xp - MarginLeft) * (Log10(x_max) - Log10(x_min)) / (xn - 1 - MarginRight - MarginLeft))
        Else
            x = (xp - MarginLeft) * (x_max - x_min) / (xn - 1 - MarginRight - MarginLeft) + x_min
        End If
        Return x
    End Function
    ''' <summary>
    ''' Widens the pixel to Double; no rounding takes place.
    ''' </summary>
    Public Function Pix2y(ByVal yp As Integer) As Double
        Return Pix2yFloat(yp)
    End Function

    ''' <summary>
    ''' Screen y grows downward, so pixel mtop maps to ymax at the top and yn - 1 - mbottom to ymin at
    ''' the bottom.
    ''' </summary>
    Public Function Pix2yFloat(ByVal yp As Double) As Double
        Dim y As Double
        If rLog Then
            y = 10 ^ (Log10(ymax) - (yp - mtop) * (Log10(ymax) - Log10(ymin)) / (yn - 1 - mbottom - mtop))
        Else
            y = (yp - mtop) * (ymin - ymax) / (yn - 1 - mbottom - mtop) + ymax
        End If
        Return y
    End Function
#End Region

#Region " Transform X and Y pixels to screen pixel coordinates"
    ''' <summary>
    ''' Clamped to 0 .. xn so values outside the range still give drawable coordinates.
    ''' </summary>
    Friend Function x2pix(ByRef x As Double) As Integer
        ' Math.Round rounds halves to even, so 2.5 gives 2 before clamping.
        Dim X1 As Double = Round(x2pixFloat(x))
        X1 = Max(0.0, X1)
        X1 = Min(X1, xn)
        Return CInt(X1)
    End Function
    ''' <summary>
    ''' Maps x_min to MarginLeft and x_max to xn - 1 - MarginRight. Example: x_min 0, x_max 10, xn
    ''' 401 and both margins 50 give a 300 px span, so x 5 lands at 200. x is ByRef but is only
    ''' read.
    ''' </summary>
    Friend Function x2pixFloat(ByRef x As Double) As Double
        Dim xp As Double
        If LogX Then
            If x > 0 Then
                xp = (Log10(x) - Log10(x_min)) / (Log10(x_max) - Log10(x_min)) * (xn - 1 - MarginRight - MarginLeft) + MarginLeft
            Else
                ' A non-positive value has no logarithm, so it is placed on the right plot edge,
                ' xn - 1 - MarginRight.
                xp = xn - 1 - MarginRight - MarginLeft + MarginLeft
            End If
        Else
            xp = (x - x_min) / (x_max - x_min) * (xn - 1 - MarginRight - MarginLeft) + MarginLeft
        End If
        Return xp
    End Function
    ''' <summary>
    ''' Clamped to 0 .. yn in the same way as x2pix.
    ''' </summary>
    Friend Function y2pix(ByRef y As Double) As Integer
        Dim Y1 As Double = Round(y2pixFloat(y))
        Y1 = Max(0.0, Y1)
        Y1 = Min(Y1, yn)
        Return CInt(Y1)
    End Function
    ''' <summary>
    ''' Screen y grows downward, so ymax maps to mtop and ymin maps to yn - 1 - mbottom.
    ''' </summary>
    Friend Function y2pixFloat(ByRef y As Double) As Double
        Dim yp As Double
        If LogY Then
            If y > 0 Then
                yp = (Log10(ymax) - Log10(y)) / (Log10(ymax) - Log10(ymin)) * (yn - 1 - mbottom - mtop) + mtop
            Else
                ' A non-positive value on a log axis is placed on the bottom plot edge, yn - 1 -
                ' mbottom.
                yp = yn - 1 - mbottom - mtop + mtop
            End If
        Else
            yp = (ymax - y) / (ymax - ymin) * (yn - 1 - mbottom - mtop) + mtop
        End If
        Return yp
    End Function
#End Region


#Region " interpolate the y value of a point on a line"
    ''' <summary>
    ''' looks for Y of the interpolated line that does fit xarget in the sweep
    ''' </summary>
    ''' <param name="xtarget">x value in the sweep</param>
    ''' <param name="curve1">curve to calculate</param>
    ''' <param name="sweepNo">sweep number</param>
    ''' <returns>interpolated y value</returns>
    Friend Function ipolYofSweep(ByVal xtarget As Double, ByVal curve1 As curve, ByRef sweepNo As Integer) As Double
        ' The neighbour indices are discarded; callers that need them use ipolYofSweepIndices.
        Dim idx1, idx2 As Integer
        Return ipolYofSweepIndices(xtarget, curve1, sweepNo, idx1, idx2)
    End Function

    ''' <summary>
    ''' looks for Y of the interpolated line that does fit xarget in the sweep.
    ''' Outputs the two neighbor indices
    ''' </summary>
    ''' <param name="xtarget">x value in the sweep</param>
    ''' <param name="curve1">curve to calculate</param>
    ''' <param name="sweepNo">sweep number</param>
    ''' <returns>interpolated y value</returns>
    Friend Function ipolYofSweepIndices(ByVal xtarget As Double, ByVal curve1 As curve, ByRef sweepNo As Integer, ByRef idx1 As Integer, ByRef idx2 As Integer) As Double

        ' neighborSampleIndices fills idx1 and idx2, and both are also handed back to the caller.
        curve1.neighborSampleIndices(xtarget, sweepNo, idx1, idx2)
        Dim pt1, pt2 As DblPoint
        pt1.x = curve1.data(idx1).x
        pt1.y = curve1.data(idx1).y
        pt2.x = curve1.data(idx2).x
        pt2.y = curve1.data(idx2).y

        ' Digital graphs always hold the earlier sample's value until the next sample, whatever
        ' the curve's connect style.
        If gType = graphtype.digital Then
            Return ipolstepSecond(xtarget, pt1, pt2)
        Else
            Select Case curve1.connect
                Case connectstyles.linear
                    Return ipollinear(xtarget, curve1, pt1, pt2)
                Case connectstyles.stepFirst
                    Return ipolstepfirst(xtarget, pt1, pt2)
                Case connectstyles.stepMiddle
                    Return ipolstepmiddle(xtarget, pt1, pt2)
                Case connectstyles.stepSecond
                    Return ipolstepSecond(xtarget, pt1, pt2)
                Case connectstyles.histogramLine
                    Return ipolhistogramFirst(xtarget, curve1, pt1, pt2)
                Case connectstyles.histogramHalf
                    Return ipolhistogramHalf(xtarget, pt1, pt2)
                ' A full histogram is read as the nearer sample, the same as stepMiddle.
                Case connectstyles.histogramFull
                    Return ipolstepmiddle(xtarget, pt1, pt2)
                Case Else
                    Return ipollinear(xtarget, curve1, pt1, pt2)
            End Select
        End If

    End Function

    ''' <summary>
    ''' interpolates Y of the curve at given x
    ''' </summary>
    ''' <param name="x">x to interpolate</param>
    ''' <param name="curve1">measured curve</param>
    ''' <param name="sweepNo">number of sweep</param>
    ''' <returns>interpolated y value</returns>
    Friend Function ipolY(ByVal x As Double, ByVal curve1 As curve, ByVal sweepNo As Integer) As Double
        Dim idx1, idx2 As Integer
        ' Same as ipolYofSweep, except that digital graphs are not forced to step interpolation
        ' here.
        Return ipolY(x, curve1, sweepNo, idx1, idx2)
    End Function
    ''' <summary>
    ''' Returns the interpolated y, and through neighborIndex the one of the two neighbours whose x
    ''' lies nearer in data units. On a tie, the second neighbour is chosen.
    ''' </summary>
    Friend Function ipolYNeighborIndex(ByVal x As Double, ByVal curve1 As curve, ByRef sweepNo As Integer, ByRef neighborIndex As Integer) As Double
        Dim idx0 As Integer = neighborIndex
        Dim idx1 As Integer
        ipolYNeighborIndex = ipolY(x, curve1, sweepNo, idx0, idx1)
        If Math.Abs(curve1.data(idx0).x - x) < Math.Abs(curve1.data(idx1).x - x) Then
            neighborIndex = idx0
        Else
            neighborIndex = idx1
        End If
    End Function
    ''' <summary>
    ''' interpolates Y of the curve at given x
    ''' </summary>
    ''' <param name="x">x to interpolate</param>
    ''' <param name="curve1">measured curve</param>
    ''' <param name="sweepNo">number of sweep</param>
    ''' <param name="idx1">index of first neighbo datapoint</param>
    ''' <param name="idx2">index of second neighbo datapoint</param>
    ''' <returns>interpolated y value</returns>
    Friend Function ipolY(ByVal x As Double, ByVal curve1 As curve, ByVal sweepNo As Integer, ByRef idx1 As Integer, ByRef idx2 As Integer) As Double
        ' Unlike ipolYofSweepIndices, the connect style alone picks the method, with no check of
        ' the graph type.
        curve1.neighborSampleIndices(x, sweepNo, idx1, idx2)
        Dim pt1, pt2 As DblPoint
        pt1.x = curve1.data(idx1).x
        pt1.y = curve1.data(idx1).y
        pt2.x = curve1.data(idx2).x
        pt2.y = curve1.data(idx2).y

        Select Case curve1.connect
            Case connectstyles.linear
                Return ipollinear(x, curve1, pt1, pt2)
            Case connectstyles.stepFirst
                Return ipolstepfirst(x, pt1, pt2)
            Case connectstyles.stepMiddle
                Return ipolstepmiddle(x, pt1, pt2)
            Case connectstyles.stepSecond
                Return ipolstepSecond(x, pt1, pt2)
            Case connectstyles.histogramLine
                Return ipolhistogramFirst(x, curve1, pt1, pt2)
            Case connectstyles.histogramHalf
                Return ipolhistogramHalf(x, pt1, pt2)
            Case connectstyles.histogramFull
                Return ipolstepmiddle(x, pt1, pt2)
            Case Else
                Return ipollinear(x, curve1, pt1, pt2)
        End Select

    End Function
    ''' <summary>
    ''' Works in pixels. When x is more than a quarter of the pixel gap away from both neighbours it
    ''' lies between bars and gives 0. Example: neighbours at 100 and 140 px; at 120 px both
    ''' distances times 4 are 80 &gt; 40, so the result is 0. At 105 px the result is the first
    ''' sample's y.
    ''' </summary>
    Private Function ipolhistogramHalf(x As Double, pt1 As DblPoint, pt2 As DblPoint) As Double
        Dim xp0 As Double = x2pixFloat(x)
        Dim xp1 As Double = x2pixFloat(pt1.x)
        Dim xp2 As Double = x2pixFloat(pt2.x)
        ' The nearer-sample test below breaks a tie in favour of pt2.
        If 4 * Math.Abs(xp0 - xp1) > Math.Abs(xp1 - xp2) And 4 * Math.Abs(xp0 - xp2) > Math.Abs(xp1 - xp2) Then
            'gap between p1 and p2 to big between p0
            Return 0
        End If
        If Math.Abs(xp0 - xp1) < Math.Abs(xp0 - xp2) Then
            Return pt1.y
        Else
            Return pt2.y
        End If
    End Function
    ''' <summary>
    ''' Gives a sample's y only within half the curve's line width, in pixels, of that sample, and 0
    ''' elsewhere. Example: line width 6 accepts x within 3 px of a sample.
    ''' </summary>
    Private Function ipolhistogramFirst(x As Double, curve1 As curve, pt1 As DblPoint, pt2 As DblPoint) As Double
        Dim xp0 As Double = x2pixFloat(x)
        Dim xp1 As Double = x2pixFloat(pt1.x)
        Dim xp2 As Double = x2pixFloat(pt2.x)
        If 2 * Math.Abs(xp0 - xp1) > curve1.linewidth And 2 * Math.Abs(xp0 - xp2) > curve1.linewidth Then
            Return 0
        Else
            If Math.Abs(xp0 - xp1) < Math.Abs(xp0 - xp2) Then
                Return pt1.y
            Else
                Return pt2.y
            End If
        End If
    End Function
    ''' <summary>
    ''' Holds pt1.y until x reaches pt2.x; from pt2.x on, pt2.y is used.
    ''' </summary>
    Private Function ipolstepSecond(x As Double, pt1 As DblPoint, pt2 As DblPoint) As Double
        If pt2.x > x Then
            Return pt1.y
        Else
            Return pt2.y
        End If
    End Function
    ''' <summary>
    ''' Switches to pt2.y as soon as x passes pt1.x; at or before pt1.x, pt1.y is used.
    ''' </summary>
    Private Function ipolstepfirst(x As Double, pt1 As DblPoint, pt2 As DblPoint) As Double
        If pt1.x < x Then
            Return pt2.y
        Else
            Return pt1.y
        End If
    End Function
    ''' <summary>
    ''' Picks the nearer sample in pixels, so on a log axis the switch happens at the geometric mean
    ''' of the two x values, not their arithmetic mean.
    ''' </summary>
    Private Function ipolstepmiddle(x As Double, pt1 As DblPoint, pt2 As DblPoint) As Double
        Dim xp0 As Double = x2pixFloat(x)
        Dim xp1 As Double = x2pixFloat(pt1.x)
        Dim xp2 As Double = x2pixFloat(pt2.x)
        If Math.Abs(xp0 - xp1) < Math.Abs(xp0 - xp2) Then
            Return pt1.y
        Else
            Return pt2.y
        End If
    End Function
    ''' <summary>
    ''' Interpolates between the two samples in pixel space and maps the result back, so on log axes
    ''' the value follows the straight segment seen on screen. Example: on a log y axis, ymin 1 and
    ''' ymax 100 at the segment ends give 10 halfway. The local xp holds a y pixel.
    ''' </summary>
    Private Function ipollinear(x As Double, curve1 As curve, pt1 As DblPoint, pt2 As DblPoint) As Double
        Dim xp1 As Double = x2pixFloat(pt1.x)
        Dim yp1 As Double = y2pixFloat(pt1.y)
        Dim xp2 As Double = x2pixFloat(pt2.x)
        Dim yp2 As Double = y2pixFloat(pt2.y)
        Dim xpx As Double = x2pixFloat(x)
        Dim xp As Double
        ' Both samples in one pixel column: the midpoint of their pixel heights is used in place
        ' of a division by zero.
        If xp2 = xp1 Then
            xp = 0.5 * (yp1 + yp2)
        Else
            xp = yp1 + (yp2 - yp1) * (xpx - xp1) / (xp2 - xp1)
        End If
        Return Pix2yFloat(xp)
    End Function
#End Region

#Region " Find nice sizes for axis increments"

    ''' <summary>
    ''' Finds where the segment between x1 and x2, with end values taken from curve1.YofX, crosses
    ''' the level yt. The crossing is computed in pixel space and mapped back to data units.
    ''' </summary>
    Friend Function ipolX(ByVal yt As Double, ByVal x1 As Double, ByVal x2 As Double, ByVal curve1 As curve) As Double
        Dim y1 As Double = curve1.YofX(x1)
        Dim y2 As Double = curve1.YofX(x2)
        Dim xp1 As Double = x2pixFloat(x1)
        Dim yp1 As Double = y2pixFloat(y1)
        Dim xp2 As Double = x2pixFloat(x2)
        Dim yp2 As Double = y2pixFloat(y2)
        Dim ypt As Double = y2pixFloat(yt)
        Dim xp As Double
        If xp2 = xp1 Then
            xp = xp1
        Else
            xp = xp1 + (xp2 - xp1) * (ypt - yp1) / (yp2 - yp1)
        End If
        Return Pix2xFloat(xp)
    End Function
    ''' <summary>
    ''' Example: 350 gives 1000. x must be positive.
    ''' </summary>
    Friend Function nextHigherPower10(ByVal x As Double) As Double
        'round up to next power of 10
        Dim y As Double = Ceiling(Log10(x))
        Return Math.Pow(10, y)

    End Function
    ''' <summary>
    ''' Example: 350 gives 100. An exact power of ten maps to itself, barring floating-point error.
    ''' </summary>
    Friend Function nextLowerPower10(ByVal x As Double) As Double
        'round down to next lower 10 potenz
        Dim y As Double = Floor(Log10(x))
        Return Math.Pow(10, y)

    End Function
    ''' <summary>
    ''' Example: x 5000 with base 1000 gives 1000; nextHigherPower gives 1e6 for the same input.
    ''' </summary>
    Friend Function nextLowerPower(ByVal x As Double, ByVal base As Double) As Double
        'return next power of base that is smaller or equal x
        'y= next smallest exponent, integer
        Dim y As Double = Floor(logbase(x, base))
        Return base ^ y

    End Function
    Friend Function nextHigherPower(ByVal x As Double, ByVal base As Double) As Double
        'return next power of base that is greater or equal x
        'y = next higher exponent, integer
        Dim y As Double = Ceiling(logbase(x, base))
        Return base ^ y

    End Function


    ''' <summary>
    ''' x must be positive, and base must be positive and not 1, or the logarithm ratio is
    ''' undefined.
    ''' </summary>
    Friend Function logbase(ByVal x As Double, ByVal base As Double) As Double
        'return logarithm x bas ebase
        Return Math.Log(x) / Math.Log(base)

    End Function
#End Region

#Region " check for modification in range"

    ''' <summary>
    ''' The tolerance is 1e-9 of the combined span of both ranges. Example: 0..10 against 1e-7..10
    ''' differs by 1e-8 of the span, so they are unequal. Two ranges collapsed to one single point
    ''' are equal.
    ''' </summary>
    Private Function rangesAreEqual(ByVal Irange1 As range, ByVal Irange2 As range) As Boolean
        Dim epsilon As Double = Math.Max(Math.Max(Irange1.min, Irange1.max), Math.Max(Irange2.min, Irange2.max))
        epsilon -= Math.Min(Math.Min(Irange1.min, Irange1.max), Math.Min(Irange2.min, Irange2.max))

        If epsilon = 0 Then Return True
        If Math.Abs(Irange1.min - Irange2.min) / epsilon > 0.000000001 Or
              Math.Abs(Irange1.max - Irange2.max) / epsilon > 0.000000001 Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Function valueIsInRange(ByVal arange As range, ByVal x As Double) As Boolean
        Return valueIsInRange(x, arange.min, arange.max)
    End Function
    ''' <summary>
    ''' The bounds may come in either order. For a positive range spanning 1000x or more, each bound
    ''' gets a tolerance relative to its own size. A span-based tolerance would be too coarse there:
    ''' for 1..1e6 it would be about 1e-3, which would accept 0.999.
    ''' </summary>
    Private Function valueIsInRange(ByVal x As Double, ByVal min As Double, ByVal max As Double) As Boolean
        Dim xmin As Double = Math.Min(min, max)
        Dim xmax As Double = Math.Max(min, max)
        Dim epsilon As Double
        ' Ranges that touch zero, cross zero, are negative or are narrower than 1000x use an
        ' inclusive span-relative tolerance. The branch below only handles wide positive ranges
        ' and compares strictly.
        If xmin = 0 Or xmax = 0 OrElse xmax / xmin < 1000 Then
            epsilon = xmax - xmin
            If (x >= xmin - (epsilon * 0.000000001) And x <= xmax + (epsilon * 0.000000001)) Then
                Return True
            Else
                Return False
            End If
        End If
        Dim epsmin, epsmax As Double
        epsmin = Math.Abs(xmin * 0.000000001)
        epsmax = Math.Abs(xmax * 0.000000001)
        If (x > xmin - epsmin And x < xmax + epsmax) Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' A range is settable only if its span exceeds 1e-7 of the larger bound and also 1e-20
    ''' absolute. Example: 1..1.00000001 is rejected. A range from 0 to 0 gives NaN, so it is also
    ''' rejected.
    ''' </summary>
    Friend Function checkRange(ByVal newrange As range) As Boolean
        'true if can be set
        'check identical within IO accuracy
        If (Math.Abs(newrange.max - newrange.min) / Math.Abs(Math.Max(newrange.min, newrange.max)) > Double.Parse("1e-7", IO.parseformat) And
                Math.Abs(newrange.max - newrange.min) > 1.0E-20) Then
            'can set new margins
            Return True
        End If
        Return False

    End Function
    Private Function stepEngineering(ByVal value As Double) As Double
        ' The 1.000001 nudge lets a value that lands a rounding hair below a power of 1000
        ' (999.9999999) still give 1000 and not 1.
        Dim lower As Double = nextLowerPower1000(value * 1.000001)
        Return lower
    End Function
    ''' <summary>
    ''' Axis label factor: the power of 1000 at or below value, so unitPrefix can name it. Zero,
    ''' negative or infinite values give 1.
    ''' </summary>
    Private Function posExpo(ByVal value As Double) As Double
        If Not (value > 0) Or Double.IsInfinity(value) Then Return 1.0
        Return stepEngineering(value)
    End Function
    Private Function nextLowerPower1000(ByVal x As Double) As Double
        Dim lower As Double = nextLowerPower(x, 1000)
        Return lower
    End Function
    ''' <summary>
    ''' index is a scale factor, usually a power of 1000. Each threshold sits at about twice a
    ''' power, so a factor that is slightly off still picks its own prefix: 1e-6 gives "u" and 1000
    ''' gives "k". Factors between 2e-3 and 2 give an empty string.
    ''' </summary>
    Private Function unitPrefix(ByVal index As Double) As String
        'Range: 1e-21 to 1e15

        'round factor to next 3 potency

        'string index
        Dim tickindex As String
        If _enablePrefix Then
            Dim ix As Double = index
            If ix < Double.Parse("2.0E-21", IO.parseformat) Then
                tickindex = "E" + Log10(index).ToString()
            ElseIf ix < Double.Parse("2.0E-18", IO.parseformat) Then
                tickindex = "a"
            ElseIf ix < Double.Parse("2.0E-15", IO.parseformat) Then
                tickindex = "f"
            ElseIf ix < Double.Parse("2.0E-12", IO.parseformat) Then
                tickindex = "p"
            ElseIf ix < Double.Parse("2.0E-9", IO.parseformat) Then
                tickindex = "n"
            ElseIf ix < Double.Parse("2.0E-6", IO.parseformat) Then
                tickindex = "u"
            ElseIf ix < Double.Parse("2.0E-3", IO.parseformat) Then
                tickindex = "m"
            ElseIf ix < Double.Parse("2.0", IO.parseformat) Then
                tickindex = ""
            ElseIf ix < Double.Parse("2.0E+3", IO.parseformat) Then
                tickindex = "k"
            ElseIf ix < Double.Parse("2.0E+6", IO.parseformat) Then
                tickindex = "M"
            ElseIf ix < Double.Parse("2.0E+9", IO.parseformat) Then
                tickindex = "G"
            ElseIf ix < Double.Parse("2.0E+12", IO.parseformat) Then
                tickindex = "T"
            ElseIf ix < Double.Parse("2.0E+15", IO.parseformat) Then
                tickindex = "P"
            Else
                tickindex = "1E" + Log10(index).ToString()
            End If

        Else
            ' Without prefixes, the factor is written as 1E followed by its exponent in steps of
            ' three. Factors outside about 2e-18 .. 2e12 get their exponent from Log10.
            Dim ix As Double = index
            If ix < 2.00000009162741E-18 Then
                tickindex = "1E" + Log10(index).ToString()
            ElseIf ix < 2.0000000072549875E-15 Then
                tickindex = "1E-15"
            ElseIf ix < 1.9999999920083944E-12 Then
                tickindex = "1E-12"
            ElseIf ix < 1.999999943436137E-09 Then
                tickindex = "1E-9"
            ElseIf ix < 1.9999999949504854E-06 Then
                tickindex = "1E-6"
            ElseIf ix < 0.0020000000949949026 Then
                tickindex = "1E-3"
            ElseIf ix < 2.0 Then
                tickindex = ""
            ElseIf ix < 2000.0 Then
                tickindex = "1E3"
            ElseIf ix < 2000000.0 Then
                tickindex = "1E6"
            ElseIf ix < 2000000000.0 Then
                tickindex = "1E9"
            ElseIf ix < 1999999991808.0 Then
                tickindex = "1E12"
            Else
                tickindex = "1E" + Log10(index).ToString()
            End If
        End If
        ' When units sit at the axis and prefixes are off, the leading character is dropped, so
        ' "1E3" becomes "E3". An empty result is left as it is.
        If UnitsAtAxis And Not EnablePrefix And tickindex.Length > 0 Then
            Return tickindex.Substring(1, tickindex.Length - 1)
        Else
            Return tickindex
        End If

    End Function


    Friend Function double2eng(ByVal value As Double) As String
        ' A digits value of 100 or more skips the rounding in the full overload.
        Return double2eng(value, 100)
    End Function

    Friend Function double2eng(ByVal value As Double, ByVal digits As Integer) As String
        Return double2eng(value, digits, False)
    End Function

    ''' <summary>
    ''' Splits value into a mantissa times a power of 1000, keeping the sign. Example: -12345 gives
    ''' base 1000 and mantissa -12.345, so the result is "-12.345k". With addzeros and 3 digits,
    ''' 12.3 becomes "12.300". Both infinities give "INF.".
    ''' </summary>
    Friend Function double2eng(ByVal value As Double, ByVal digits As Integer, ByVal addzeros As Boolean) As String
        If Double.IsInfinity(value) Then
            Return "INF."
        ElseIf value = 0 Then
            Return "0"
        End If
        Dim base As Double = nextLowerPower1000(Math.Abs(value))
        Dim remainder As Double = value / base
        If digits < 100 Then remainder = Math.Round(remainder, digits)
        Dim st As String
        If addzeros Then
            Select Case digits
                Case 1
                    st = remainder.ToString("0.0", IO.parseformat)
                Case 3
                    st = remainder.ToString("0.000", IO.parseformat)
                Case 6
                    st = remainder.ToString("0.000000", IO.parseformat)
                Case 9
                    st = remainder.ToString("0.000000000", IO.parseformat)
                Case 12
                    st = remainder.ToString("0.000000000000", IO.parseformat)
                Case Else
                    st = remainder.ToString(IO.parseformat)
            End Select
        Else
            st = remainder.ToString(IO.parseformat)
        End If
        st = st & unitPrefix(base)
        Return st
    End Function

    ''' <summary>
    ''' Plain text in the IO.parseformat format; no exponent or prefix is added.
    ''' </summary>
    Friend Function double2sci(ByVal value As Double) As String
        Dim st As String
        st = value.ToString(IO.parseformat)
        Return st
    End Function

#End Region

#Region " Annotations"
    Public Sub AddNote(ByVal newnote As Note)
        Ntes.Add(newnote)
    End Sub
    ''' <summary>
    ''' An index at or past the end of the list is ignored silently.
    ''' </summary>
    Public Sub DelNote(ByVal index As Integer)
        If index < Ntes.Count Then
            Ntes.RemoveAt(index)
        End If


    End Sub
#End Region

End Class
