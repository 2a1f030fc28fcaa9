' Scales the plot axes to fit the curves, searches a curve's sweeps for peaks, troughs and level
' crossings relative to a cursor x, keeps the curve and note lists, and draws each curve's
' connectors and markers. AutoscaleCurves sets Xrange before Yrange, and the y pass either takes
' each curve's stored y range or scans only the samples inside the current Xrange. The Left/Right
' search functions pick their Less/Higher variant from the orientation of Xrange, and each search
' returns the starting x unchanged when nothing qualifies. DrawCurve dispatches on graph type and
' connector style, then adds markers positioned from the window bounds x_min, x_max, ymin and
' ymax.
Option Strict On

Partial Public Class XYplot

   '=============================================================
   ' returns the Y range of a curve where the x-values are within the specified x-range
   Friend Function getcurveyrange(ByVal curve1 As curve, ByVal posonly As Boolean) As range
      ' first stays True until a sample qualifies; yt then accumulates the smallest y and xt the
      ' largest y.
      Dim first As Boolean = True
      With curve1
         Dim xt, yt As Double
         For I = 0 To .samples - 1
            ' Only samples whose x lies in the current Xrange count, so the result depends on
            ' Xrange being set before this call.
            If valueIsInRange(Xrange, .data(I).x) Then
               ' With posonly, zero and negative y values are skipped so a log axis never receives
               ' them. For example, in-range y values -2, 3 and 7 give 3 to 7 with posonly and -2
               ' to 7 without it.
               If .data(I).y > 0 Or Not posonly Then
                  If first Then
                     yt = .data(I).y
                     xt = .data(I).y
                     first = False
                  Else
                     yt = Math.Min(.data(I).y, yt)
                     xt = Math.Max(.data(I).y, xt)
                  End If
               End If
            End If
         Next
         ' A max of -1 below a min of 0 marks an empty result, which Autoscaley's max >= min test
         ' then drops.
         If first Then
            getcurveyrange.min = 0
            getcurveyrange.max = -1 'to indicate no data in x-range
         Else
            getcurveyrange.min = yt
            getcurveyrange.max = xt
         End If
      End With
   End Function
   '=============================================================
   'finds the minimum and maximum X and Y values of the curves
   Friend Sub AutoscaleCurves(ByVal autoxrange As Boolean, ByVal autoyrange As Boolean)
      ' x is scaled before y, and Autoscaley uses autoxrange to decide whether the y range may
      ' come from the whole curve or must be limited to the samples inside Xrange.
      If autoxrange Then Autoscalex()
      If autoyrange Then Autoscaley(autoxrange)
   End Sub
   '=============================================================
   'finds the minimum and maximum Y values of the curves
   Private Sub Autoscaley(ByVal autoxrange As Boolean)
      ' firstyrange stays True until a visible curve supplies a non-empty range; the first such
      ' range is copied whole and later ones only widen it.
      Dim firstyrange As Boolean = True
      Dim onerange As range
      Dim newYrange = New range
      For Each curve1 As curve In CV
         'don't autoscale ranges of invisible curves
         If curve1.samples < 1 Or Not curve1.visible Then Continue For
         If LogY Then
            ' When x is also autoscaled, the curve's stored whole-curve range is taken rather than
            ' rescanning its samples against Xrange; otherwise only samples inside the fixed
            ' Xrange count.
            If autoxrange Then
               onerange = curve1.posyrange
            Else
               onerange = getcurveyrange(curve1, True)  'returns only positive values in x- and y-range
            End If
         Else
            If autoxrange Then
               onerange = curve1.yrange
            Else
               onerange = getcurveyrange(curve1, False)
            End If
         End If
         'range.max must be >= range.min
         If onerange.max >= onerange.min Then
            If firstyrange Then
               newYrange = onerange
               firstyrange = False
            Else
               newYrange.min = Math.Min(newYrange.min, onerange.min)
               newYrange.max = Math.Max(newYrange.max, onerange.max)
            End If
         End If
         'expand the Y range for histograms to include zero
         If curve1.connect = connectstyles.histogramLine Or curve1.connect = connectstyles.histogramHalf Or curve1.connect = connectstyles.histogramFull Then
            ' Zero is pulled into the range for histogram styles, so y 3 to 8 becomes 0 to 8 and
            ' -4 to -1 becomes -4 to 0.
            newYrange.min = Math.Min(newYrange.min, 0)
            newYrange.max = Math.Max(newYrange.max, 0)
         End If
      Next
      ' With no contributing curve a default is used: one decade, 1 to 10, on a log axis so it
      ' stays positive, otherwise -1 to 1.
      If firstyrange Then
         If LogY Then
            newYrange.min = 1
            newYrange.max = 10
         Else
            newYrange.min = -1
            newYrange.max = 1
         End If
      End If
      ' When checkRange rejects the range, a narrow band is built around min. Its half-width is
      ' 0.1% of |min| but never below 1e-100, so min 5 gives 4.995 to 5.005 and min 0 gives
      ' -1e-100 to 1e-100.
      If Not checkRange(newYrange) Then
         'if the range is invalid
         Dim mid As Double = newYrange.min
         Dim amt As Double = Math.Max(Math.Abs(mid) * 0.001, 1.0E-100)
         newYrange.min = mid - amt
         newYrange.max = mid + amt
      End If
      ' Yrange is assigned only once the range is complete; on a log axis it is then widened to at
      ' least one decade.
      Yrange = newYrange
      If LogY Then forcegreatervisdecadeY()
   End Sub
   '----------------------------------------------------------------------------------------
   'finds the minimum and maximum x values of the curves
   Private Sub Autoscalex()
      ' firstxrage marks that no visible curve has contributed yet; the first non-empty range is
      ' copied and later ones only widen it, as in Autoscaley.
      Dim firstxrage As Boolean = True
      Dim onerange As range
      Dim newXrange = New range
      For Each curve1 As curve In CV
         'don't autoscale ranges of invisible curves
         If curve1.samples < 1 Or Not curve1.visible Then Continue For
         If LogX Then
            onerange = curve1.posxrange
         Else
            onerange = curve1.xrange
         End If
         ' Empty ranges (min above max) are skipped, and so is all the padding below, which sits
         ' inside this test.
         If onerange.min <= onerange.max Then
            If firstxrage Then
               newXrange = onerange
               firstxrage = False
            Else
               newXrange.min = Math.Min(newXrange.min, onerange.min)
               newXrange.max = Math.Max(newXrange.max, onerange.max)
            End If
            'expand the X range to hold the last sample
            If gType = graphtype.digital And My.Forms.Options.ckbDigiHoldLastSample.Checked And curve1.samples > 1 Then
               ' With the hold-last option, a digital curve's last level is drawn for one more
               ' sample spacing, so the range reaches the same point DrawDigitalLevels uses. For
               ' example, a last x of 9 after 8 gives 10.
               Dim newxValue As Double = 2 * curve1.data(curve1.samples - 1).x - curve1.data(curve1.samples - 2).x
               newXrange.max = Math.Max(newXrange.max, newxValue)
            End If
            'expand the X range to include half a sample on either side
            If curve1.connect = connectstyles.histogramHalf And curve1.samples > 1 Then
               ' This is the mean sample spacing. histogramHalf adds a quarter of it on each
               ' side, matching the 0.25 that DrawCurve passes to CurveImpulses. For x from 0
               ' to 10 over 11 samples the spacing is 1, giving -0.25 to 10.25.
               Dim pxToAdd As Double = (curve1.xrange.max - curve1.xrange.min) / (curve1.samples - 1)
               newXrange.min = Math.Min(newXrange.min, curve1.xrange.min - pxToAdd / 4)
               newXrange.max = Math.Max(newXrange.max, curve1.xrange.max + pxToAdd / 4)
            End If
            'expand the X range to include one sample on either side
            If curve1.connect = connectstyles.histogramFull And curve1.samples > 1 Then
               ' histogramFull pads by half the mean spacing on each side, matching the 0.5 that
               ' DrawCurve passes to CurveImpulses. For example, x 0 to 10 over 11 samples gives
               ' -0.5 to 10.5.
               Dim pxToAdd As Double = (curve1.xrange.max - curve1.xrange.min) / (curve1.samples - 1)
               newXrange.min = Math.Min(newXrange.min, curve1.xrange.min - pxToAdd / 2)
               newXrange.max = Math.Max(newXrange.max, curve1.xrange.max + pxToAdd / 2)
            End If
         End If
      Next
      ' The defaults match Autoscaley: 1 to 10 on a log axis, -1 to 1 otherwise.
      If firstxrage Then
         If LogX Then
            newXrange.min = 1
            newXrange.max = 10
         Else
            newXrange.min = -1
            newXrange.max = 1
         End If
      End If
      ' The fallback band is centred on min, with a half-width of 0.1% of min and a floor of
      ' 0.001. So min 5 gives 4.995 to 5.005 and min 0 gives -0.001 to 0.001, and any negative min
      ' gets the 0.001 floor because mid*0.001 is then negative.
      If Not checkRange(newXrange) Then
         'if the range is invalid
         Dim mid As Double = newXrange.min
         Dim amt As Double = Math.Max(mid * 0.001, 0.001)
         newXrange.min = mid - amt
         newXrange.max = mid + amt
      End If
      Xrange = newXrange
      If LogX Then forcegreatervisdecadeX()  'ensure the range is at least one decade
   End Sub
   '----------------------------------------------------------------------------------------
   Private Sub forcegreatervisdecadeX()
      Xrange = atLeastOneDecade(Xrange)
   End Sub
   Private Sub forcegreatervisdecadeY()
      Yrange = atLeastOneDecade(Yrange)
   End Sub
   'widens a log range to at least one decade around its geometric centre: 20 to 50 gives 10 to 100
   Private Function atLeastOneDecade(ByVal r As range) As range
      ' Ranges with a non-positive end come back untouched because the logarithm and square root
      ' need positive values. Ranges already spanning a decade or more, in either direction, also
      ' pass through.
      If r.min <= 0 Or r.max <= 0 Or Math.Abs(Math.Log10(r.max / r.min)) >= 1 Then Return r
      ' Centring on the geometric mean, with a factor of sqrt(10) on each side, makes the widened
      ' range exactly one decade.
      Dim centre As Double = Math.Sqrt(r.min * r.max)
      r.min = centre / Math.Sqrt(10)
      r.max = centre * Math.Sqrt(10)
      Return r
   End Function
   '----------------------------------------------------------------------------------------
   'major X grid value at or above x (up), or the one strictly below x
   Private Function RoundToTick(ByVal x As Double, ByVal up As Boolean) As Double
      ' DrawAnalogMarkers calls this twice, first up from the left edge and then down from that
      ' result, to get two adjacent major grid values and hence one grid spacing.
      If up Then Return nextHigherXgrid(x, True)
      Return nextLowerXgrid(x, False)
   End Function
   '----------------------------------------------------------------------------------------
   'recalculates the data properties of all curves
   Public Sub SetAllCurvesMinMax()
      ' CalcDataProperties is called on each curve in list order; the autoscale code reads each
      ' curve's xrange, yrange, posxrange and posyrange.
      For i As Integer = 0 To CV.Count - 1
         CV(i).CalcDataProperties()
      Next
   End Sub
   '----------------------------------------------------------------------------------------------
   'finds the next peak to the left
   'lower x if Xrange.max>Xrange.min, higher x otherwise
   Friend Function peakLeftx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      ' With a reversed axis (Xrange.max below Xrange.min) higher x appears on the left, so the
      ' higher search is used. Equal bounds also fall through to it. For example, Xrange 10 to 0
      ' makes peakLeftx search toward larger x.
      If Xrange.max > Xrange.min Then Return peakLessx(curve1, sweep, x0, ythresh, noiseSup)
      Return peakHigherx(curve1, sweep, x0, ythresh, noiseSup)
   End Function
   '----------------------------------------------------------------------------------------------
   'finds the next peak to the right
   'higher x if Xrange.max>Xrange.min, lower x otherwise
   Friend Function peakRightx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      ' This mirrors peakLeftx: a normal axis searches higher x, and a reversed or zero-width one
      ' searches lower x.
      If Xrange.max > Xrange.min Then Return peakHigherx(curve1, sweep, x0, ythresh, noiseSup)
      Return peakLessx(curve1, sweep, x0, ythresh, noiseSup)
   End Function
   '----------------------------------------------
   'finds the next peak to the right
   Friend Function peakHigherx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      Dim yp, yt As Integer
      ' SweepIndexRange fills yp and yt with the index bounds of the sweep. The scan skips both
      ' bounds so that yw-1 and yw+1 always stay inside the sweep.
      curve1.SweepIndexRange(sweep, yp, yt)
      Dim start, stop1, i, add, yw As Integer
      ' Positive sweeps are scanned by rising index and negative ones by falling index. For a
      ' negative sweep whose samples run toward lower x, as DrawAnalogMarkers assumes, the scan
      ' therefore still moves toward higher x.
      If sweep > 0 Then
         start = yp + 1
         stop1 = yt - 1
         add = 1
      Else
         start = yt - 1
         stop1 = yp + 1
         add = -1
      End If
      ' VB evaluates the For bounds once at entry, so reusing start and stop1 for the noise window
      ' below does not change this scan.
      For yw = start To stop1 Step add
         With curve1
            ' A peak must reach ythresh and be strictly higher than both neighbours, so a flat top
            ' of two equal samples is never a peak.
            If .data(yw).y >= ythresh Then
               If .data(yw).y > .data(yw - 1).y Then
                  If .data(yw).y > .data(yw + 1).y Then
                     Dim xw As Double = .data(yw).x
                     ' Noise suppression rejects the peak if any sample within noiseSup indices on
                     ' either side, clipped to the sweep, is strictly higher. For example, with
                     ' noiseSup 2 a peak at index 10 is checked against indices 8 to 12, and equal
                     ' values do not reject it.
                     If noiseSup > 0 Then
                        start = Math.Max(yp, yw - noiseSup)
                        stop1 = Math.Min(yt, yw + noiseSup)
                        Dim badPeak As Boolean = False
                        For i = start To stop1
                           If .data(i).y > .data(yw).y Then
                              badPeak = True
                              Exit For
                           End If
                        Next
                        If badPeak Then Continue For
                     End If
                     ' The first qualifying peak in scan order that lies strictly beyond x0 is
                     ' returned, so a peak sitting exactly at x0 is passed over.
                     If xw > x0 Then
                        Return xw
                     End If
                  End If
               End If
            End If
         End With
      Next
      ' When no peak lies beyond x0 the cursor position comes back unchanged, which a caller can
      ' detect by comparing with x0.
      Return x0
   End Function
   '-------------------------------------------------------------------
   'finds the next peak to the left
   Friend Function peakLessx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      Dim yp, yt As Integer
      curve1.SweepIndexRange(sweep, yp, yt)
      Dim start, stop1, i, add, yw As Integer
      ' The scan directions are the reverse of peakHigherx, so the search moves toward lower x;
      ' the peak and noise rules are the same.
      If sweep > 0 Then
         start = yt - 1
         stop1 = yp + 1
         add = -1
      Else
         start = yp + 1
         stop1 = yt - 1
         add = 1
      End If
      ' As in peakHigherx, the loop bounds are fixed at entry, so reassigning start and stop1 for
      ' the noise window leaves the scan alone.
      For yw = start To stop1 Step add
         With curve1
            If .data(yw).y >= ythresh Then
               If .data(yw).y > .data(yw - 1).y Then
                  If .data(yw).y > .data(yw + 1).y Then
                     Dim xw As Double = .data(yw).x
                     If noiseSup > 0 Then
                        start = Math.Max(yp, yw - noiseSup)
                        stop1 = Math.Min(yt, yw + noiseSup)
                        Dim badPeak As Boolean = False
                        For i = start To stop1
                           If .data(i).y > .data(yw).y Then
                              badPeak = True
                              Exit For
                           End If
                        Next
                        If badPeak Then Continue For
                     End If
                     ' Only a peak strictly below x0 counts; if there is none, x0 is returned.
                     If xw < x0 Then
                        Return xw
                     End If
                  End If
               End If
            End If
         End With
      Next
      Return x0
   End Function
   '--------------------------------------------------------------------------
   'finds the next x value to the left which is a trough
   'lower x if Xrange.max>Xrange.min, higher x otherwise
   Friend Function troughLeftx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      ' The axis orientation picks the variant, as in peakLeftx.
      If Xrange.max > Xrange.min Then Return troughLessx(curve1, sweep, x0, ythresh, noiseSup)
      Return troughHigherx(curve1, sweep, x0, ythresh, noiseSup)
   End Function
   '----------------------------------------------------------------------------------------------
   'finds the next x value to the right which is a trough
   'higher x if Xrange.max>Xrange.min, lower x otherwise
   Friend Function troughRightx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      If Xrange.max > Xrange.min Then Return troughHigherx(curve1, sweep, x0, ythresh, noiseSup)
      Return troughLessx(curve1, sweep, x0, ythresh, noiseSup)
   End Function
   '----------------------------------------------------------------------------------------------
   'finds the next trough to the right (i.e. x2>x1)
   Friend Function troughHigherx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      Dim yp, yt As Integer
      curve1.SweepIndexRange(sweep, yp, yt)
      Dim start, stop1, i, add, yw As Integer
      If sweep > 0 Then
         start = yp + 1
         stop1 = yt - 1
         add = 1
      Else
         start = yt - 1
         stop1 = yp + 1
         add = -1
      End If
      For yw = start To stop1 Step add
         With curve1
            ' A trough must be at or below ythresh and strictly lower than both neighbours.
            If .data(yw).y <= ythresh Then
               If .data(yw).y < .data(yw - 1).y Then
                  If .data(yw).y < .data(yw + 1).y Then
                     Dim xw As Double = .data(yw).x
                     ' Here the noise window rejects the trough if any nearby sample is strictly
                     ' lower; the flag name badPeak is shared with the peak search.
                     If noiseSup > 0 Then
                        start = Math.Max(yp, yw - noiseSup)
                        stop1 = Math.Min(yt, yw + noiseSup)
                        Dim badPeak As Boolean = False
                        For i = start To stop1
                           If .data(i).y < .data(yw).y Then
                              badPeak = True
                              Exit For
                           End If
                        Next
                        If badPeak Then Continue For
                     End If
                     ' The first trough in scan order beyond x0 is returned; if there is none, x0
                     ' comes back.
                     If xw > x0 Then
                        Return xw
                     End If
                  End If
               End If
            End If
         End With
      Next
      Return x0
   End Function
   '-------------------------------------------------------------------
   'finds the next trough to the left
   Friend Function troughLessx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal ythresh As Double, ByVal noiseSup As Integer) As Double
      Dim yp, yt As Integer
      curve1.SweepIndexRange(sweep, yp, yt)
      Dim start, stop1, i, add, yw As Integer
      ' The scan directions are the reverse of troughHigherx, so the search moves toward lower x.
      If sweep > 0 Then
         start = yt - 1
         stop1 = yp + 1
         add = -1
      Else
         start = yp + 1
         stop1 = yt - 1
         add = 1
      End If
      For yw = start To stop1 Step add
         With curve1
            If .data(yw).y <= ythresh Then
               If .data(yw).y < .data(yw - 1).y Then
                  If .data(yw).y < .data(yw + 1).y Then
                     Dim xw As Double = .data(yw).x
                     If noiseSup > 0 Then
                        start = Math.Max(yp, yw - noiseSup)
                        stop1 = Math.Min(yt, yw + noiseSup)
                        Dim badPeak As Boolean = False
                        For i = start To stop1
                           If .data(i).y < .data(yw).y Then
                              badPeak = True
                              Exit For
                           End If
                        Next
                        If badPeak Then Continue For
                     End If
                     ' Only a trough strictly below x0 counts; if there is none, x0 is returned.
                     If xw < x0 Then
                        Return xw
                     End If
                  End If
               End If
            End If
         End With
      Next
      Return x0
   End Function
   '--------------------------------------------------------------------------
   'finds the next x value to the left which has the same Y value
   'lower x if Xrange.max>Xrange.min, higher x otherwise
   Friend Function yLeftx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal yt As Double) As Double
      ' The axis orientation picks the variant, as in peakLeftx.
      If Xrange.max > Xrange.min Then Return yLessx(curve1, sweep, x0, yt)
      Return yHigherx(curve1, sweep, x0, yt)
   End Function
   '----------------------------------------------------------------------------------------------
   'finds the next x value to the right which has the same Y value
   'higher x if Xrange.max>Xrange.min, lower x otherwise
   Friend Function yRightx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal yt As Double) As Double
      If Xrange.max > Xrange.min Then Return yHigherx(curve1, sweep, x0, yt)
      Return yLessx(curve1, sweep, x0, yt)
   End Function
   '----------------------------------------------------------------------------------------------
   'finds the next x value to the left which has the same Y value
   Friend Function yLessx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal yt As Double) As Double
      Dim yp, yn As Integer
      ' Unlike the peak search, the scan reaches the bound yn, because each step looks back only
      ' at yw-1. Stopping at yp+1 keeps yw-1 inside the sweep.
      curve1.SweepIndexRange(sweep, yp, yn)
      Dim start, stop1, add As Integer
      ' A positive sweep is scanned by falling index here, toward lower x.
      If sweep > 0 Then
         start = yn
         stop1 = yp + 1
         add = -1
      Else
         start = yp + 1
         stop1 = yn
         add = 1
      End If
      ' y0 first holds the previous sample's y and is then overwritten with the candidate x; a and
      ' yb hold the x values at the two ends of the interval.
      Dim a, yb, y0, y1 As Double, yw As Integer
      For yw = start To stop1 Step add
         With curve1
            y1 = .data(yw).y
            ' Digital levels are compared after CInt rounding, so 0.6 and 1.4 both match a target
            ' of 1.
            If gType = graphtype.digital Then
               If CInt(y1) = CInt(yt) Then  'is the data point the value we want
                  y0 = .data(yw).x  'x value for the required data point
                  ' Only the first sample of a run of equal levels in scan order counts, i.e. the
                  ' edge where that level begins. The previous sample in scan order is yw - add,
                  ' which is yw+1 for a positive sweep.
                  If yw = start OrElse CInt(y1) <> CInt(.data(yw - add).y) Then 'the first point or the point before it in the scan is a different value
                     If y0 < x0 Then Return y0
                  End If
               End If
            Else
               ' For analog curves, the interval from yw-1 to yw is tested for a crossing of yt.
               y0 = .data(yw - 1).y  'y value of the point before yw
               ' A crossing means exactly one end is above yt, and a sample equal to yt counts as
               ' not above. The two y values then differ, so the division below never divides by
               ' zero.
               If (y1 > yt) <> (y0 > yt) Then  'look to see if the interval surrounds yt
                  yb = .data(yw).x
                  a = .data(yw - 1).x
                  'use the connector style
                  If .connect = connectstyles.linear Then
                     ' Linear interpolation between the two samples: for points (2,1) and (4,5)
                     ' with yt 3, 4 + (2-4)*(3-5)/(1-5) gives x 3.
                     y0 = yb + (a - yb) * (yt - y1) / (y0 - y1)
                  Else
                     ' Other connector styles take the x of whichever endpoint has its y nearer to
                     ' yt, with sample yw winning a tie.
                     If Math.Abs(yt - y1) <= Math.Abs(yt - y0) Then
                        y0 = yb
                     Else
                        y0 = a
                     End If
                  End If
                  ' The first crossing below x0 in scan order is returned; if there is none, x0
                  ' comes back.
                  If y0 < x0 Then Return y0
               End If
            End If
         End With
      Next
      Return x0
   End Function
   '---------------------------------------------------------------------------
   'finds the next x value to the right which has the same Y value
   Friend Function yHigherx(ByVal curve1 As curve, ByVal sweep As Integer, ByVal x0 As Double, ByVal yt As Double) As Double
      Dim yp, yn As Integer
      curve1.SweepIndexRange(sweep, yp, yn)
      Dim start, stop1, add As Integer
      ' This is the mirror of yLessx: a positive sweep is scanned by rising index, toward higher
      ' x.
      If sweep > 0 Then
         start = yp + 1
         stop1 = yn
         add = 1
      Else
         start = yn
         stop1 = yp + 1
         add = -1
      End If
      Dim a, yb, y0, y1 As Double, yw As Integer
      For yw = start To stop1 Step add
         With curve1
            y1 = .data(yw).y
            If gType = graphtype.digital Then
               If CInt(y1) = CInt(yt) Then  'is the data point the value we want
                  y0 = .data(yw).x  'x value for the required data point
                  ' Here the previous sample in scan order, yw - add, is yw-1 for a positive
                  ' sweep.
                  If yw = start OrElse CInt(y1) <> CInt(.data(yw - add).y) Then 'the first point or the point before it in the scan is a different value
                     If y0 > x0 Then Return y0
                  End If
               End If
            Else
               y0 = .data(yw - 1).y  'y value of the point before yw
               If (y1 > yt) <> (y0 > yt) Then  'look to see if the interval surrounds yt
                  yb = .data(yw).x
                  a = .data(yw - 1).x
                  'use the connector style
                  If .connect = connectstyles.linear Then
                     y0 = yb + (a - yb) * (yt - y1) / (y0 - y1)
                  Else
                     If Math.Abs(yt - y1) <= Math.Abs(yt - y0) Then
                        y0 = yb
                     Else
                        y0 = a
                     End If
                  End If
                  ' Only a crossing strictly above x0 is returned; if there is none, x0 comes
                  ' back.
                  If y0 > x0 Then Return y0
               End If
            End If
         End With
      Next
      Return x0
   End Function
   '---------------------------------------------------------------------------
   Public Sub AddCurve(ByVal newcurve As curve)
      CV.Add(newcurve)
   End Sub
   '---------------------------------------------------------------------------
   Public Sub InsertCurve(ByVal newcurve As curve, ByVal index As Integer)
      CV.Insert(index, newcurve)
   End Sub
   '---------------------------------------------------------------------------
   Public Sub InsertNote(ByVal newnote As Note, ByVal index As Integer)
      Ntes.Insert(index, newnote)
   End Sub
   '---------------------------------------------------------------------------
   Public Sub DelCurve(ByVal index As Integer)
      ' An index at or beyond Count is ignored rather than removed.
      If index < CV.Count Then
         CV.RemoveAt(index)
      End If
   End Sub
   '---------------------------------------------------------------------------
   'draws one curve with its connectors and markers
   Private Sub DrawCurve(ByRef curve1 As curve, ByVal markPhase As Double, ByVal highlight As Boolean, ByVal lineOption As Boolean)
      ' Nothing is drawn when the top and bottom margins, or the left and right margins, take up
      ' the whole plot height or width.
      If mbottom + mtop >= YpixCount Then Return
      If mlow + mright >= XpixCount Then Return
      ' Invisible or empty curves are skipped, as they are in autoscaling.
      If Not curve1.visible Or curve1.samples < 1 Then Return
      ' Analog curves get a connector chosen by connect; connectstyles.none draws no connector, so
      ' only markers appear.
      If gType = graphtype.analog Then
         Select Case curve1.connect
            Case connectstyles.none
            Case connectstyles.linear
               Lineplot(curve1, highlight, lineOption)
            Case connectstyles.stepFirst
               Stepplot(curve1, highlight)
            Case connectstyles.stepMiddle
               Stairplot(curve1, highlight)
            Case connectstyles.stepSecond
               CurveSpline(curve1, highlight)
            Case connectstyles.histogramLine
               CurveNormLine(curve1, highlight)
            Case connectstyles.histogramHalf
               ' The 0.25 and 0.5 widths correspond to the quarter- and half-spacing padding that
               ' Autoscalex adds for histogramHalf and histogramFull.
               CurveImpulses(curve1, 0.25, highlight)
            Case connectstyles.histogramFull
               CurveImpulses(curve1, 0.5, highlight)
         End Select
         If curve1.marksize > 0 Then
            DrawAnalogMarkers(curve1, markPhase, highlight)
         End If
      Else
         ' For digital curves, digiDisplayType 0 draws high and low levels, and any other value
         ' goes to Digitalplot.
         If curve1.digiDisplayType = 0 Then
            DrawDigitalLevels(curve1, highlight)
         Else
            Digitalplot(curve1, highlight)
         End If
         If curve1.marksize > 0 Then
            DrawDigitalMarkers(curve1, markPhase, highlight)
         End If
      End If
   End Sub
   '---------------------------------------------------------------------------
   'draws the markers of an analog curve, at each sample or at regular x intervals
   Private Sub DrawAnalogMarkers(ByRef curve1 As curve, ByVal markPhase As Double, ByVal highlight As Boolean)
      Dim i As Integer
      Dim marker As Bitmap
      Dim pt As Point
      Dim xval As Double
      Dim xIn As Boolean
      Dim xmax As Double
      ' The window bounds are put in ascending order so the in-range tests also work on reversed
      ' axes.
      Dim xmin As Double = Math.Min(x_min, x_max)
      xmax = Math.Max(x_min, x_max)
      Dim yval As Double
      Dim yIn As Boolean
      Dim ymax As Double
      Dim ymin As Double = Math.Min(Me.ymin, Me.ymax)
      ymax = Math.Max(Me.ymin, Me.ymax)
      ' A 1x1 bitmap is the marker until markerBmp replaces it for a positive marksize.
      marker = New Bitmap(1, 1)
      Dim hiPen, pen1 As Pen
      If highlight Then
         ' Highlighted curves use the highlight colour and the width CurveWidth returns for the
         ' line width; normal curves use the plain colour and line width.
         hiPen = New Pen(HighlightColor(My.Forms.Main.ColorFromNo(curve1.linecolorno).color))
         hiPen.Width = CSng(CurveWidth(curve1.linewidth))
         If curve1.marksize > 0 Then
            marker = markerBmp(CInt(curve1.marktype), curve1.marksize, hiPen, curve1.transpmarker)
         End If
      Else
         pen1 = New Pen(My.Forms.Main.ColorFromNo(curve1.linecolorno).color)
         pen1.Width = curve1.linewidth
         If curve1.marksize > 0 Then
            marker = markerBmp(CInt(curve1.marktype), curve1.marksize, pen1, curve1.transpmarker)
         End If
      End If
      Dim tickStep, pixStep As Double
      Dim firstIdx, lastIdx As Integer
      Dim tick0, tick1, tickPix, startPix, endPix, xPixel, phasePix As Double
      Dim sweepNo As Integer
      ' In sample mode, each sample lying inside both window ranges gets a marker. The other mode
      ' places markers at fixed pixel steps along x and reads y by interpolation.
      If curve1.markfreq = markfrequencies.sample Then
         For i = 0 To curve1.samples - 1
            xval = curve1.data(i).x
            yval = curve1.data(i).y
            xIn = valueIsInRange(xval, xmin, xmax)
            yIn = valueIsInRange(yval, ymin, ymax)
            pt.X = x2pix(xval)
            pt.Y = y2pix(yval)
            If xIn And yIn Then
               DrawMarkerBmp(pt, marker)
            End If
         Next
      Else
         ' tick1 is the first major grid value at or above the left edge and tick0 the one below
         ' it, so their gap is one major grid spacing.
         tick1 = RoundToTick(xRangeMin, True)
         tick0 = RoundToTick(tick1, False)
         tickPix = x2pixFloat(tick0)
         tickStep = tick1 - tick0
         pixStep = x2pixFloat(tick1) - x2pixFloat(tick0)
         startPix = x2pixFloat(xRangeMin)
         endPix = x2pixFloat(xRangeMax)
         ' Markers are spaced half a grid spacing apart on a linear axis and a quarter on a log
         ' axis, shifted by markPhase times that step. For example, with grid 0, 10, 20, left edge
         ' 3 and markPhase 0.5 on a linear axis, markers fall at x 7.5, 12.5 and so on, and 2.5 is
         ' skipped as left of the edge.
         If LogX Then
            pixStep /= 4
            phasePix = pixStep * markPhase
         Else
            pixStep /= 2
            phasePix = pixStep * markPhase
         End If
         ' The loop starts from tick0 plus the phase and skips steps before startPix rather than
         ' starting at startPix, so marker positions stay tied to the grid.
         For xPixel = tickPix + phasePix To endPix Step pixStep
            If xPixel < startPix Then Continue For
            ' For each forward sweep, a marker is drawn only where xPixel lies between the pixel x
            ' of its first and last samples; y comes from ipolY at that x for that sweep.
            If curve1.forwardtrace Then
               For sweepNo = 1 To curve1.posSweepStartIdx.Count
                  curve1.SweepIndexRange(sweepNo, firstIdx, lastIdx)
                  If xPixel < x2pix(curve1.data(firstIdx).x) Then Continue For
                  If xPixel > x2pix(curve1.data(lastIdx).x) Then Continue For
                  pt.X = CInt(xPixel)
                  yval = ipolY(Pix2xFloat(xPixel), curve1, sweepNo)
                  yIn = valueIsInRange(yval, ymin, ymax)
                  If yIn Then
                     pt.Y = y2pix(yval)
                     DrawMarkerBmp(pt, marker)
                  End If
               Next
            End If
            ' Backward sweeps are checked the other way round, with the first sample at the higher
            ' pixel x and the last at the lower.
            If curve1.backtrace Then
               For sweepNo = 1 To curve1.negSweepStartIdx.Count
                  curve1.SweepIndexRange(-sweepNo, firstIdx, lastIdx)
                  If xPixel > x2pix(curve1.data(firstIdx).x) Then Continue For
                  If xPixel < x2pix(curve1.data(lastIdx).x) Then Continue For
                  pt.X = CInt(xPixel)
                  yval = ipolY(Pix2xFloat(xPixel), curve1, -sweepNo)
                  yIn = valueIsInRange(yval, ymin, ymax)
                  If yIn Then
                     pt.Y = y2pix(yval)
                     DrawMarkerBmp(pt, marker)
                  End If
               Next
            End If
         Next
      End If
   End Sub
   '---------------------------------------------------------------------------
   'draws the markers of a digital curve at its high or low level
   Private Sub DrawDigitalMarkers(ByRef curve1 As curve, ByVal markPhase As Double, ByVal highlight As Boolean)
      ' A digital curve needs at least two samples, as in DrawDigitalLevels.
      If curve1.samples < 2 Then Return
      ' Channels beyond NumberOfFitCurves have no row and are not drawn.
      If curve1.digiYindex > NumberOfFitCurves Then Return
      Dim i, yHigh, yLow As Integer
      Dim marker As Bitmap
      Dim pt As Point
      Dim xval As Double
      Dim xIn As Boolean
      Dim xmax, xmin, yval, ymax, ymin As Double
      ' The low line sits levelHeight below the high line, where levelHeight is the fraction
      ' digifrac of the row height digiheight.
      Dim levelHeight As Integer = CInt(digiheight * digifrac)
      ' digiYindex counts from 1. With mtop 20, digitopmargin 10, digiheight 30 and index
      ' 3, yHigh is 90. With digifrac 0.5 the level height is 15, so yLow is 105.
      yHigh = mtop + digitopmargin + digiheight * (curve1.digiYindex - 1)
      yLow = yHigh + levelHeight
      xmin = Math.Min(x_min, x_max)
      xmax = Math.Max(x_min, x_max)
      ymin = Math.Min(Me.ymin, Me.ymax)
      ymax = Math.Max(Me.ymin, Me.ymax)
      marker = New Bitmap(1, 1)
      If highlight Then
         Dim hiPen As New Pen(HighlightColor(My.Forms.Main.ColorFromNo(curve1.linecolorno).color))
         hiPen.Width = CSng(CurveWidth(curve1.linewidth))
         If curve1.marksize > 0 Then
            marker = markerBmp(CInt(curve1.marktype), curve1.marksize, hiPen, curve1.transpmarker)
         End If
      Else
         Dim pen1 As New Pen(My.Forms.Main.ColorFromNo(curve1.linecolorno).color)
         pen1.Width = curve1.linewidth
         If curve1.marksize > 0 Then
            marker = markerBmp(CInt(curve1.marktype), curve1.marksize, pen1, curve1.transpmarker)
         End If
      End If
      For i = 0 To curve1.samples - 1
         xval = curve1.data(i).x
         yval = curve1.data(i).y
         xIn = valueIsInRange(xval, xmin, xmax)
         pt.X = x2pix(xval)
         ' When digiDisplayType is not 0, every marker goes on the high line. Otherwise a sample
         ' above digiThreshold goes high and one at or below it goes low.
         If curve1.digiDisplayType > 0 Or yval > curve1.digiThreshold Then
            pt.Y = yHigh
         Else
            pt.Y = yLow
         End If
         ' Only x is range-checked, because the marker's y position comes from the row rather than
         ' from the sample value.
         If xIn Then
            DrawMarkerBmp(pt, marker)
         End If
      Next
   End Sub
   '---------------------------------------------------------------------------
   'draws a digital curve as high and low levels
   Private Sub DrawDigitalLevels(ByVal curve1 As curve, ByVal highlight As Boolean)
      If curve1.samples < 2 Then Return
      If curve1.digiYindex > NumberOfFitCurves Then Return
      Dim i As Integer
      Dim highPen As Pen
      Dim yHigh As Integer
      Dim lowPen As Pen
      ' The pixel rows come from the curve's digiYlowPix and digiYhighPix, not from the window y
      ' range.
      Dim yLow As Integer = curve1.digiYlowPix
      yHigh = curve1.digiYhighPix
      Dim pt1, pt2, ptCorner As Point
      Dim x1 As Double
      Dim x1In As Boolean
      Dim x2 As Double
      Dim x2In As Boolean
      Dim xmax As Double
      Dim xmin As Double = Math.Min(x_min, x_max)
      xmax = Math.Max(x_min, x_max)
      Dim y1, y2, ymax As Double
      Dim ymin As Double = Math.Min(Me.ymin, Me.ymax)
      ymax = Math.Max(Me.ymin, Me.ymax)
      If highlight Then
         highPen = New Pen(HighlightColor(My.Forms.Main.ColorFromNo(curve1.linecolorno).color))
         highPen.Width = CSng(CurveWidth(curve1.linewidth))
         lowPen = New Pen(HighlightColor(My.Forms.Main.ColorFromNo(curve1.linecolorno).color))
         ' With the bold-low option, the low pen is twice the line width.
         If My.Forms.Options.ckbDigiBoldLow.Checked Then
            lowPen.Width = CSng(CurveWidth(2 * curve1.linewidth))
         Else
            lowPen.Width = CSng(CurveWidth(curve1.linewidth))
         End If
      Else
         highPen = New Pen(My.Forms.Main.ColorFromNo(curve1.linecolorno).color)
         highPen.Width = curve1.linewidth
         lowPen = New Pen(My.Forms.Main.ColorFromNo(curve1.linecolorno).color)
         If My.Forms.Options.ckbDigiBoldLow.Checked Then
            lowPen.Width = 2 * curve1.linewidth
         Else
            lowPen.Width = curve1.linewidth
         End If
      End If
      highPen.StartCap = System.Drawing.Drawing2D.LineCap.Round
      highPen.EndCap = System.Drawing.Drawing2D.LineCap.Round
      lowPen.StartCap = System.Drawing.Drawing2D.LineCap.Flat
      lowPen.EndCap = System.Drawing.Drawing2D.LineCap.Flat
      ' Each pass draws from sample i to sample i+1 at the level of sample i, adding a vertical
      ' edge at sample i+1 when the level changes.
      For i = 0 To curve1.samples - 1
         y1 = curve1.data(i).y
         ' A sample equal to digiThreshold counts as low, as for the markers.
         pt1.Y = CInt(IIf(y1 <= curve1.digiThreshold, yLow, yHigh))
         x1 = curve1.data(i).x
         x1In = valueIsInRange(x1, xmin, xmax)
         ' The last sample has no successor. With the hold-last option it is drawn for one more
         ' spacing (x 9 after 8 gives 10); otherwise the loop ends without drawing it.
         If i < curve1.samples - 1 Then
            y2 = curve1.data(i + 1).y
            pt2.Y = CInt(IIf(y2 <= curve1.digiThreshold, yLow, yHigh))
            x2 = curve1.data(i + 1).x
         Else
            If Not My.Forms.Options.ckbDigiHoldLastSample.Checked Then Exit For
            y2 = y1
            pt2.Y = pt1.Y
            ' Sample i-1 exists here because curves with fewer than two samples returned at the
            ' top.
            x2 = 2 * x1 - curve1.data(i - 1).x
         End If
         x2In = valueIsInRange(x2, xmin, xmax)
         ' x1 is clamped into the window, so a stretch starting left of the view begins at the
         ' edge.
         x1 = Math.Min(xmax, x1)
         x1 = Math.Max(xmin, x1)
         ' A stretch with no level change, or one whose end leaves the window, is drawn flat and
         ' clamped at the edge, so a level change beyond the window edge shows no vertical line.
         If pt1.Y = pt2.Y Or Not x2In Then
            x2 = Math.Min(xmax, x2)
            x2 = Math.Max(xmin, x2)
            pt1.X = x2pix(x1)
            pt2.X = x2pix(x2)
            pt2.Y = pt1.Y
            If pt1.Y = yLow Then
               g.DrawLine(lowPen, pt1, pt2)
            Else
               g.DrawLine(highPen, pt1, pt2)
            End If
         Else
            ' x2 is inside the window in this branch, so only the start needed clamping.
            pt1.X = x2pix(x1)
            pt2.X = x2pix(x2)
            ptCorner.X = pt2.X
            ptCorner.Y = pt1.Y
            If pt1.Y = yLow Then
               g.DrawLine(lowPen, pt1, ptCorner)
            Else
               g.DrawLine(highPen, pt1, ptCorner)
            End If
            ' The vertical edge is always drawn with highPen, whichever way the level changes.
            g.DrawLine(highPen, ptCorner, pt2)
         End If
      Next
      highPen.Dispose()
      lowPen.Dispose()
   End Sub
End Class 'XYplot
