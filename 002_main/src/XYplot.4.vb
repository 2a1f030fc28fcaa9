' Draws curves onto the shared Graphics g in four styles: digital lanes for stacked binary or word
' signals, straight lines, steps and stairs. Digitalplot walks the samples and calls Plotstep at
' each value change. It passes the pixel of the previous transition through the ByRef
' LastLevelPix, so each call draws the bus from the previous edge to the next and labels it with
' the value held in between. Lineplot, Stepplot and Stairplot test both ends of every segment
' against the view and then clip or drop the parts outside, according to the curve's clip style.
' Plotstep and these three plotters build their pen the same way: a highlighted curve gets
' HighlightColor, which relies on ComplementColor, and CurveWidth. Each of them disposes the pen
' when done.
Partial Public Class XYplot

    ''' <summary>
    ''' Plot data of binary signals (Digital)
    ''' </summary>
    Private Sub Digitalplot(ByVal c1 As curve, ByVal highlight As Boolean)
        ' At least two samples are needed because the hold-last-sample extrapolation reads the
        ' last two X values.
        If c1.samples < 2 Then Exit Sub
        ' Lanes with an index above NumberOfFitCurves are not drawn.
        If c1.digiYindex > NumberOfFitCurves Then Exit Sub

        Dim j As Integer
        Dim level1 As Integer
        Dim lastlevel As Long
        Dim plotLastLevel As Boolean
        Dim LastLevelPix As Integer

        Dim y0 As Integer = c1.digiYlowPix
        Dim y1 As Integer = c1.digiYhighPix
        ' -1 marks that no earlier transition exists yet, so the first Plotstep call draws neither
        ' bus lines nor a label.
        LastLevelPix = -1

        Dim left, right As Double
        Dim minVar, maxVar As Integer

        ' Min and Max make the view bounds work whether or not the axis is reversed.
        left = Math.Min(x_min, x_max)
        right = Math.Max(x_min, x_max)
        Dim leftX, rightX As Integer

        Dim lowY, highY As Double
        lowY = Math.Min(ymin, ymax)
        highY = Math.Max(ymin, ymax)

        Dim lastlevelX As Long
        Dim v1 As Double

        'pixels
        leftX = Math.Min(x2pix(left), x2pix(right))
        rightX = Math.Max(x2pix(left), x2pix(right))

        ' The drawn span is limited to the pixels covered by the curve's own X range, so the bus
        ' does not run past the data.
        minVar = x2pix(c1.xrange.min)
        maxVar = x2pix(c1.xrange.max)
        ' With hold-last-sample, the span is stretched one sample period past the last sample,
        ' extrapolated from the last two X values. Example: last two X of 9 and 10 give xTemp =
        ' 11.
        If Options.ckbDigiHoldLastSample.Checked Then
            Dim xTemp As Double = 2 * c1.data(c1.samples - 1).X - c1.data(c1.samples - 2).X
            Dim xTempPix As Integer = x2pix(xTemp)
            maxVar = Math.Max(maxVar, xTempPix)
        End If

        'fit to xrange
        leftX = Math.Max(leftX, minVar)
        rightX = Math.Min(rightX, maxVar)

        'plot the data
        For j = 0 To c1.samples - 1
            v1 = c1.data(j).X
            level1 = x2pix(v1)
            lastlevel = CLng(c1.data(j).Y)
            ' The first sample draws only the opening transition, and its right edge becomes the
            ' start of the first bus.
            If j = 0 Then
                'use the first datapoint also if its value is before the left side of the viewport
                If valueIsInRange(Xrange, v1) Then
                    Plotstep(level1, Math.Max(level1, leftX), rightX, c1, LastLevelPix, 0, highlight)
                Else
                    ' A first sample outside Xrange gets a clip range collapsed to a single pixel,
                    ' so no transition shape is drawn. LastLevelPix is still set for the bus that
                    ' follows.
                    Plotstep(level1, Math.Max(level1, leftX), Math.Max(level1, leftX), c1, LastLevelPix, 0, highlight)
                End If
                lastlevelX = lastlevel
            Else
                ' Only a change of value creates a transition; repeated values just extend the
                ' current bus.
                If lastlevel <> lastlevelX Then
                    ' A change at the last sample is drawn here only with hold-last-sample.
                    ' Otherwise the last sample just closes the bus below, still labelled with the
                    ' previous value.
                    If (j <> c1.samples - 1) Or (Options.ckbDigiHoldLastSample.Checked) Then
                        ' The bus ending at this edge carries lastlevelX, the value before the
                        ' change, and Plotstep writes it as the label.
                        Plotstep(level1, Math.Max(leftX, minVar), rightX, c1, LastLevelPix, lastlevelX, highlight)
                        lastlevelX = lastlevel
                    End If
                    plotLastLevel = True
                Else
                    plotLastLevel = False
                End If

                ' The last sample closes the open bus with one more Plotstep, so the final value
                ' gets its right boundary and its label.
                If j = c1.samples - 1 Then

                    If Options.ckbDigiHoldLastSample.Checked Then
                        ' This is the same one-period extrapolation as the maxVar stretch, so the
                        ' held value ends where the stretched range ends.
                        v1 = 2 * v1 - c1.data(j - 1).X
                        level1 = x2pix(v1)
                    End If

                    If valueIsInRange(Xrange, v1) Then
                        Plotstep(level1, Math.Max(leftX, minVar), Math.Min(rightX, level1), c1, LastLevelPix, lastlevelX, highlight)
                    Else
                        ' When the end lies outside Xrange, the transition is placed far right of
                        ' the clip range. Its edges then clamp to the range and no transition
                        ' shape is drawn, while the bus still runs up to the edge.
                        Plotstep(rightX + 1000, Math.Max(leftX, minVar), Math.Min(rightX, level1), c1, LastLevelPix, lastlevelX, highlight)
                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws one transition of a digital lane centred on pixel left. It also draws the two bus
    ''' lines from the previous transition at LastLevelPix and the label for LastLevelValue. Every X
    ''' it draws is clamped into leftX..rightX.
    ''' </summary>
    Private Sub Plotstep(ByVal left As Integer, ByVal leftX As Integer, ByVal rightX As Integer, ByVal c1 As curve, ByRef LastLevelPix As Integer, ByVal LastLevelValue As Long, ByVal highlight As Boolean)

        Dim pen1 As Pen
        Dim top As Integer
        Dim bottom As Integer
        Dim p1 As Point
        Dim p2 As Point
        Dim p3 As Point
        Dim p4 As Point
        Dim LowPix As Integer
        Dim HighPix As Integer
        Dim Steep As Double
        Dim x3 As Integer
        Dim x4 As Integer
        Dim ypeak As Integer
        Dim xpeak As Integer
        ' Lanes are digiheight * digifrac pixels high and stacked digiheight pixels apart, counting from index 1.
        ' Example: mtop 10, digitopmargin 20, digiheight 30 and index 3 give top = 90.
        Dim SignalYsize As Integer = CInt(digiheight * digifrac)
        top = mtop + digitopmargin + digiheight * (c1.digiYindex - 1)
        bottom = top + SignalYsize
        ' deltaTop is top minus bottom, so it is negative whenever the lane has a height.
        Dim deltaTop As Integer = top - bottom


#Region "Calculate x pixels for edges"
        ' The edge slope comes from the options control and falls back to 4 if reading it throws.
        Try
            Steep = Convert.ToDouble(Options.nudDigiWordXSteep.Value)
        Catch ex As Exception
            Steep = 4
        End Try

        ' Half the width of the transition shape is the lane height divided by the slope. Because
        ' deltaLowX is negative, x3 lands right of left and x4 left of it. Example: lane height 20
        ' and slope 4 give -5, so left 100 gives x3 105 and x4 95.
        Dim deltaLowX As Integer = CInt(deltaTop / Steep)
        x3 = left - deltaLowX
        x4 = left + deltaLowX

        ' Both edges are clamped into the clip range; comparing them with their unclamped values
        ' below shows whether the shape was cut.
        x3 = Math.Min(x3, rightX)
        x3 = Math.Max(x3, leftX)

        x4 = Math.Min(x4, rightX)
        x4 = Math.Max(x4, leftX)
#End Region
        ' A highlighted curve uses the adjusted complementary colour and three times the line
        ' width.
        If highlight Then
            pen1 = New Pen(HighlightColor(Main.ColorFromNo(c1.linecolorno).color))
            pen1.Width = CurveWidth(c1.linewidth)
        Else
            pen1 = New Pen(Main.ColorFromNo(c1.linecolorno).color)
            pen1.Width = c1.linewidth
        End If
        pen1.StartCap = Drawing2D.LineCap.Round
        pen1.EndCap = Drawing2D.LineCap.Round

        p1.X = x3
        p2.X = x3
        p3.X = x4
        p4.X = x4

        ' The crossing shape is drawn only if at least one edge survived clamping. deltaY scales
        ' the vertical travel by the share of width that is left. Uncut, x4 - x3 equals 2 *
        ' deltaLowX and deltaY equals deltaTop, so both diagonals run the full lane height.
        If deltaLowX <> 0 AndAlso (x3 = left - deltaLowX Or x4 = left + deltaLowX) Then
            Dim deltaY As Integer = CInt(deltaTop * (x4 - x3) / (2 * deltaLowX))
            ' If the right edge x3 is uncut, the diagonals start at full height there and their
            ' ends at x4 are pulled in by deltaY. Otherwise x4 keeps the full height and the x3
            ' ends are pulled in.
            If x3 = left - deltaLowX Then
                ypeak = bottom
                xpeak = top
                LowPix = bottom + deltaY
                HighPix = top - deltaY
            Else
                ypeak = bottom + deltaY
                xpeak = top - deltaY
                LowPix = bottom
                HighPix = top
            End If
            p1.Y = ypeak
            p2.Y = xpeak
            p3.Y = LowPix
            p4.Y = HighPix
            g.DrawLine(pen1, p1, p3)
            g.DrawLine(pen1, p2, p4)
        Else
            ' With no shape drawn, the bus ends at x4 at full lane height.
            p3.Y = bottom
            p4.Y = top
        End If

        'vertical edge
        If (LastLevelPix >= 0) And (LastLevelPix < left) Then
            p1.X = LastLevelPix
            p1.X = Math.Min(p1.X, rightX)
            p1.X = Math.Max(p1.X, leftX)
            p2.X = LastLevelPix
            ' Nothing is drawn when clamping has squeezed the bus to zero length.
            If p1.X <> p3.X Then
                p1.Y = p3.Y
                p2.Y = p4.Y
                g.DrawLine(pen1, p1, p3)
                g.DrawLine(pen1, p2, p4)

                'Display values digital signals ===============================================
                If c1.digiDisplayType > 1 Then

                    'Use Brush objects to fill rectangles, ellipses, pies, polygons, and paths.

                    Dim WordmeasureBmp As New Bitmap(1, 1)
                    Dim e As Drawing.Graphics
                    Dim sf As New StringFormat()

                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                    Dim brush1 As SolidBrush
                    Dim bgBrush As SolidBrush
                    brush1 = New SolidBrush(fcol)

                    bgBrush = New SolidBrush(bcol)

                    e = Drawing.Graphics.FromImage(WordmeasureBmp)
                    Dim digitalstring As String = c1.ConvertDigtialValueToString(LastLevelValue, False)
                    Dim x0 As Integer    'center of the rectangle
                    Dim y0 As Integer

                    ' With marks shown, the label sits 10% of the lane height below the centre.
                    ' Example: top 90 and bottom 110 give y0 = 102.
                    If c1.marksize > 0 Then
                        y0 = CInt(0.5 * (bottom + top) + 0.1 * (bottom - top))
                    Else
                        y0 = CInt(0.5 * (bottom + top) + 0.5)
                    End If
                    ' Horizontally the label is centred between the previous transition's right
                    ' edge and this transition's left edge.
                    x0 = CInt(0.5 * (x4 + LastLevelPix))

                    Dim maxTextWidth As Integer
                    Dim fontSize As Integer
                    fontSize = LegendFontSz
                    ' Starting at the legend font size, the font shrinks one point per pass until
                    ' the text fits. The loop stops without drawing once the size drops below 6,
                    ' or after the first failed try when auto-decrease is off.
                    Do
                        Using myFont As New Font("Arial", fontSize, FontStyle.Italic)
                            maxTextWidth = CInt(e.MeasureString(digitalstring, myFont).Width)

                            'measure the maximum width that can be used for the string
                            If maxTextWidth + 1 <= x4 - LastLevelPix + Math.Abs(CInt(deltaTop / Steep)) Then
                                ' A background-coloured box is filled first, so lines under the
                                ' label do not show through it.
                                g.FillRectangle(bgBrush, CInt(x0 - maxTextWidth / 2), CInt(y0 - myFont.Size / 2 - 1), maxTextWidth, myFont.Size)
                                g.DrawString(digitalstring, myFont, brush1, x0, y0, sf)
                                Exit Do
                            Else
                                fontSize -= 1
                                If fontSize < 6 Or Not (Options.ckbDigiAutoDecreaseWordFont.Checked) Then
                                    Exit Do
                                End If
                            End If
                        End Using
                    Loop Until False
                    sf.Dispose()
                    brush1.Dispose()
                    bgBrush.Dispose()
                    e.Dispose()
                    WordmeasureBmp.Dispose()
                End If
            End If
        ElseIf (LastLevelPix >= 0) And (left > x2pix(Xrange.min)) And (left < x2pix(Xrange.max)) Then
            p1.X = left
            p2.X = left
            p3.X = left
            p4.X = left
            p1.Y = bottom
            p2.Y = top
            p3.Y = top
            p4.Y = bottom
            g.DrawLine(pen1, p1, p3)
            g.DrawLine(pen1, p2, p4)
        End If
        ' This is stored even when nothing was drawn, so the next call still starts its bus from
        ' this position.
        LastLevelPix = x3
        pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the RGB inverse of col as an opaque colour, shifted evenly so its channel sum moves
    ''' toward minsum..maxsum. Each channel stays in 0..255, so the sum can still end outside that
    ''' band. Example: black inverts to 255,255,255 with sum 765, and maxsum 650 lowers each channel
    ''' by CInt(115/3) = 38, giving 217.
    ''' </summary>
    Friend Function ComplementColor(ByVal col As Color, ByVal maxsum As Integer, ByVal minsum As Integer) As Color
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        r = col.R
        g = col.G
        b = col.B

        Dim r1 As Integer = 255 - r
        Dim g1 As Integer = 255 - g
        Dim b1 As Integer = 255 - b

        Dim sum1 As Integer = r1 + g1 + b1
        If sum1 > maxsum Then
            Dim delta As Integer = CInt((sum1 - maxsum) / 3)
            r1 = Math.Max(0, r1 - delta)
            g1 = Math.Max(0, g1 - delta)
            b1 = Math.Max(0, b1 - delta)
        End If
        ' Both checks use the sum before any adjustment. Example: mid grey 128,128,128 inverts to
        ' a sum of 381, and minsum 400 raises each channel by 6, giving 133.
        If sum1 < minsum Then
            Dim delta As Integer = CInt((minsum - sum1) / 3)
            r1 = Math.Min(255, r1 + delta)
            g1 = Math.Min(255, g1 + delta)
            b1 = Math.Min(255, b1 + delta)
        End If

        Return Color.FromArgb(r1, g1, b1)
    End Function

    ''' <summary>
    '''  Color of the curve when the curve is highlighted
    ''' </summary>
    Private Function HighlightColor(ByVal CurveColor As Color) As Color
        ' A channel sum between 400 and 650 keeps the highlight colour away from both black and
        ' white.
        Return ComplementColor(CurveColor, 650, 400)
    End Function

    ''' <summary>
    ''' Highlighted curves are drawn three times as wide as normal.
    ''' </summary>
    Private Function CurveWidth(ByVal width As Integer) As Integer
        Return 3 * width
    End Function

    ''' <summary>
    ''' Lineplot: straight lines are drawn between the samples
    ''' </summary>
    Private Sub Lineplot(ByVal c1 As curve, ByVal highlight As Boolean, ByVal callToplot As Boolean)
        Dim i As Integer
        Dim pen1 As Pen
        Dim p1 As Point
        Dim p2 As Point
        Dim leftvisible2, rightvisible1 As Boolean
        Dim left, right As Double
        Dim FirstSweepIndex, LastSweepIndex As Integer             'indexrange displayed on Screen
        Dim A As Double
        Dim B As Double
        Dim Cx As Double
        Dim Cy As Double

        left = Math.Min(x_min, x_max)
        right = Math.Max(x_min, x_max)
        Dim leftVisible1, rightvisible2 As Boolean

        Dim lowY, highY As Double
        lowY = Math.Min(ymin, ymax)
        highY = Math.Max(ymin, ymax)

        If highlight Then
            pen1 = New Pen(HighlightColor(Main.ColorFromNo(c1.linecolorno).color))
            pen1.Width = CurveWidth(c1.linewidth)
        Else
            pen1 = New Pen(Main.ColorFromNo(c1.linecolorno).color)
            pen1.Width = c1.linewidth
        End If
        pen1.StartCap = Drawing2D.LineCap.Round
        pen1.EndCap = Drawing2D.LineCap.Round

        ' A highlighted curve in HighlightMode 2, or any call with callToplot, draws only the
        ' samples of HighlightSweep. The end index is lowered by one because each pass also reads
        ' sample i + 1.
        If (highlight And (HighlightMode = 2)) Or callToplot Then
            c1.SweepIndexRange(HighlightSweep, FirstSweepIndex, LastSweepIndex)
            LastSweepIndex -= 1
        Else
            FirstSweepIndex = 0                    'Define the first index to be plotted
            LastSweepIndex = c1.samples - 2        'Define the last index to be plotted
        End If

        For i = FirstSweepIndex To LastSweepIndex
            Dim X1 As Double = c1.data(i).X
            Dim Y1 As Double = c1.data(i).Y
            ' In the visibility flags, left means the segment's first sample and right its second;
            ' suffix 1 is the X test and suffix 2 the Y test.
            leftVisible1 = valueIsInRange(X1, left, right)
            leftvisible2 = valueIsInRange(Y1, lowY, highY)
            p1.X = x2pix(X1)
            p1.Y = y2pix(Y1)
            Dim X2 As Double = c1.data(i + 1).X
            Dim Y2 As Double = c1.data(i + 1).Y
            ' Segments are skipped by direction when the curve turns off backward, forward or
            ' vertical tracing, and on log axes when either end is not positive.
            If Not c1.backtrace And (X2 < X1) Then Continue For
            If Not c1.forwardtrace And (X2 > X1) Then Continue For
            If Not c1.verticaltrace And (X2 = X1) Then Continue For
            If LogX And ((X1 <= 0) Or (X2 <= 0)) Then Continue For
            If LogY And ((Y1 <= 0) Or (Y2 <= 0)) Then Continue For
            rightvisible1 = valueIsInRange(X2, left, right)
            rightvisible2 = valueIsInRange(Y2, lowY, highY)

            If (leftVisible1 And leftvisible2 And rightvisible1 And rightvisible2) Then
                p2.X = x2pix(X2)
                p2.Y = y2pix(Y2)
                g.DrawLine(pen1, p1, p2)
            ElseIf rightvisible1 And rightvisible2 Then
                ' With only the end inside, the outside start is replaced by the point A, B
                ' returned for the line from the visible point toward it. ClipWithOneMissing drops
                ' such a segment instead.
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    p2.X = x2pix(X2)
                    p2.Y = y2pix(Y2)
                    DefineClipRectangleLine(X2, Y2, X1, Y1, left, right, lowY, highY, A, B)
                    Dim pA As New Point
                    pA.X = x2pix(A)
                    pA.Y = y2pix(B)
                    g.DrawLine(pen1, pA, p2)
                End If
            ElseIf leftVisible1 And leftvisible2 Then
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    ' This mirrors the case above: the start is inside, and the returned point Cx,
                    ' Cy replaces the outside end.
                    DefineClipRectangleLine(X1, Y1, X2, Y2, left, right, lowY, highY, Cx, Cy)
                    Dim pC As New Point
                    pC.X = x2pix(Cx)
                    pC.Y = y2pix(Cy)
                    g.DrawLine(pen1, p1, pC)
                End If
            Else
                ' With both ends outside, ClipWithOneMissing and ClipWithTwoMissing drop the
                ' segment. Otherwise two DefineClipRectangleLine calls give the crossing points, and the line is drawn
                ' only if both lie in the view.
                If (c1.clip = clipstyles.ClipWithOneMissing) Or (c1.clip = clipstyles.ClipWithTwoMissing) Then Continue For
                ' The first call runs from the end toward the start. The second starts from its
                ' result A, B and runs back toward the end.
                DefineClipRectangleLine(X2, Y2, X1, Y1, left, right, lowY, highY, A, B)
                DefineClipRectangleLine(A, B, X2, Y2, left, right, lowY, highY, Cx, Cy)
                If valueIsInRange(A, left, right) And valueIsInRange(B, lowY, highY) And valueIsInRange(Cx, left, right) And valueIsInRange(Cy, lowY, highY) Then
                    p1.X = x2pix(A)
                    p1.Y = y2pix(B)
                    p2.X = x2pix(Cx)
                    p2.Y = y2pix(Cy)
                    g.DrawLine(pen1, p1, p2)
                End If
            End If

        Next i
        pen1.Dispose()

    End Sub
    ''' <summary>
    '''  Make steps: first vertical, next horizontal
    ''' </summary>
    Private Sub Stepplot(ByVal c1 As curve, ByVal highlight As Boolean)
        Dim i As Integer
        Dim pen1 As Pen
        Dim p1 As Point
        Dim p2 As Point

        Dim x As Double
        Dim y As Double
        Dim x0 As Double
        Dim y0 As Double
        Dim leftVisible1, leftVisible2 As Boolean
        Dim rightvisible1, rightvisible2 As Boolean
        Dim left, right As Double

        left = Math.Min(x_min, x_max)
        right = Math.Max(x_min, x_max)

        Dim lowY, highY As Double
        lowY = Math.Min(ymin, ymax)
        highY = Math.Max(ymin, ymax)

        If highlight Then
            pen1 = New Pen(HighlightColor(Main.ColorFromNo(c1.linecolorno).color))
            pen1.Width = CurveWidth(c1.linewidth)
        Else
            pen1 = New Pen(Main.ColorFromNo(c1.linecolorno).color)
            pen1.Width = c1.linewidth
        End If
        pen1.StartCap = Drawing2D.LineCap.Round
        pen1.EndCap = Drawing2D.LineCap.Round

        ' Each segment is a riser at x0 from y0 to y, then a tread at y out to x. The flags follow
        ' the same first/second and X/Y naming as in Lineplot.
        For i = 0 To c1.samples - 2
            x0 = c1.data(i).X
            y0 = c1.data(i).Y
            leftVisible1 = valueIsInRange(x0, left, right)
            leftVisible2 = valueIsInRange(y0, lowY, highY)
            p1.X = x2pix(x0)
            p1.Y = y2pix(y0)
            x = c1.data(i + 1).X
            y = c1.data(i + 1).Y
            If Not c1.backtrace And (x < x0) Then Continue For
            If Not c1.forwardtrace And (x > x0) Then Continue For
            If Not c1.verticaltrace And (x = x0) Then Continue For
            If LogX And ((x0 <= 0) Or (x <= 0)) Then Continue For
            If LogY And ((y0 <= 0) Or (y <= 0)) Then Continue For
            rightvisible1 = valueIsInRange(x, left, right)
            rightvisible2 = valueIsInRange(y, lowY, highY)
            If (leftVisible1 And leftVisible2 And rightvisible1 And rightvisible2) Then
                p2.X = x2pix(x)
                p2.Y = y2pix(y)
                g.DrawLine(pen1, p1.X, p1.Y, p1.X, p2.Y)
                g.DrawLine(pen1, p1.X, p2.Y, p2.X, p2.Y)
            ElseIf rightvisible1 And rightvisible2 Then
                ' Only the end is inside. If x0 is visible, y0 is off screen, so the riser starts
                ' at the horizontal edge beyond y0. Otherwise only the tread is drawn, from the
                ' side edge beyond x0.
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    p2.X = x2pix(x)
                    p2.Y = y2pix(y)
                    If leftVisible1 Then
                        p1.X = x2pix(x0)
                        p1.Y = CInt(IIf(y0 > highY, y2pix(highY), y2pix(lowY)))
                        g.DrawLine(pen1, p1.X, p1.Y, p1.X, p2.Y)
                        g.DrawLine(pen1, p1.X, p2.Y, p2.X, p2.Y)
                    Else
                        p1.X = CInt(IIf(x0 > right, x2pix(right), x2pix(left)))
                        p1.Y = y2pix(y)
                        g.DrawLine(pen1, p1, p2)
                    End If
                End If
            ElseIf leftVisible1 And leftVisible2 Then
                ' Only the start is inside. If y is visible, x is off screen, so the full riser is
                ' drawn and the tread is cut at the side edge beyond x. Otherwise the tread is off
                ' screen and the riser stops at the horizontal edge beyond y.
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    If rightvisible2 Then
                        p2.X = CInt(IIf(x > right, x2pix(right), x2pix(left)))
                        p2.Y = y2pix(y)
                        g.DrawLine(pen1, p1.X, p1.Y, p1.X, p2.Y)
                        g.DrawLine(pen1, p1.X, p2.Y, p2.X, p2.Y)
                    Else
                        p2.X = x2pix(x0)
                        p2.Y = CInt(IIf(y > highY, y2pix(highY), y2pix(lowY)))
                        g.DrawLine(pen1, p1, p2)
                    End If
                End If
            Else
                If (c1.clip = clipstyles.ClipWithOneMissing) Or (c1.clip = clipstyles.ClipWithTwoMissing) Then Continue For
                ' Both ends are outside. If x0 and y are in range, y0 and x are not, so the riser
                ' and the tread are each cut at an edge. If neither y is in range, a full-height
                ' riser is drawn only when y0 and y lie on opposite sides of the view.
                If leftVisible1 Then
                    If rightvisible2 Then
                        p1.Y = CInt(IIf(y0 > highY, y2pix(highY), y2pix(lowY)))
                        p2.X = CInt(IIf(x > right, x2pix(right), x2pix(left)))
                        p2.Y = y2pix(y)
                        g.DrawLine(pen1, p1.X, p1.Y, p1.X, p2.Y)
                        g.DrawLine(pen1, p1.X, p2.Y, p2.X, p2.Y)
                    ElseIf y0 < lowY Xor y < lowY Then
                        p1.X = x2pix(x0)
                        p1.Y = y2pix(lowY)
                        p2.X = p1.X
                        p2.Y = y2pix(highY)
                        g.DrawLine(pen1, p1, p2)
                    End If
                ElseIf rightvisible2 And (x0 < left Xor x < left) Then
                    p1.X = x2pix(left)
                    p1.Y = y2pix(y)
                    p2.X = x2pix(right)
                    p2.Y = p1.Y
                    g.DrawLine(pen1, p1, p2)
                End If
            End If
        Next i
        pen1.Dispose()

    End Sub
    ''' <summary>
    '''  Make a stairs: horizontal to the middle between two samples, next vertical, next horizontal
    ''' </summary>
    Private Sub Stairplot(ByVal c1 As curve, ByVal highlight As Boolean)

        Dim i As Integer
        Dim pen1 As Pen
        Dim p1 As Point
        Dim p2 As Point


        Dim x As Double
        Dim y As Double
        Dim x0 As Double
        Dim y0 As Double
        Dim leftvisible1, leftVisible2 As Boolean
        Dim rightvisible1 As Boolean
        Dim left, right As Double


        left = Math.Min(x_min, x_max)
        right = Math.Max(x_min, x_max)
        Dim xm As Integer


        Dim lowY, highY As Double
        Dim rightvisible2 As Boolean

        lowY = Math.Min(ymin, ymax)
        highY = Math.Max(ymin, ymax)

        If highlight Then
            pen1 = New Pen(HighlightColor(Main.ColorFromNo(c1.linecolorno).color))
            pen1.Width = CurveWidth(c1.linewidth)
        Else
            pen1 = New Pen(Main.ColorFromNo(c1.linecolorno).color)
            pen1.Width = c1.linewidth
        End If
        pen1.StartCap = Drawing2D.LineCap.Round
        pen1.EndCap = Drawing2D.LineCap.Round

        ' Each segment is a tread at y0 to the midpoint xm, a riser there, and a second tread at y
        ' out to x.
        For i = 0 To c1.samples - 2
            x0 = c1.data(i).X
            y0 = c1.data(i).Y
            leftvisible1 = valueIsInRange(x0, left, right)
            leftVisible2 = valueIsInRange(y0, lowY, highY)
            p1.X = x2pix(x0)
            p1.Y = y2pix(y0)
            x = c1.data(i + 1).X
            y = c1.data(i + 1).Y
            If Not c1.backtrace And (x < x0) Then Continue For
            If Not c1.forwardtrace And (x > x0) Then Continue For
            If Not c1.verticaltrace And (x = x0) Then Continue For
            If LogX And ((x0 <= 0) Or (x <= 0)) Then Continue For
            If LogY And ((y0 <= 0) Or (y <= 0)) Then Continue For
            rightvisible1 = valueIsInRange(x, left, right)
            rightvisible2 = valueIsInRange(y, lowY, highY)
            ' The midpoint is taken in pixel space and mapped back to data units. The riser
            ' therefore sits halfway between the samples on screen, and it can be tested against
            ' left and right.
            Dim xmFloat As Double = Pix2xFloat(0.5 * (x2pixFloat(x0) + x2pixFloat(x)))
            Dim mvisible As Boolean = valueIsInRange(xmFloat, left, right)
            If (leftvisible1 And leftVisible2 And rightvisible1 And rightvisible2) Then
                p2.X = x2pix(x)
                p2.Y = y2pix(y)
                xm = x2pix(xmFloat)
                g.DrawLine(pen1, p1.X, p1.Y, xm, p1.Y)
                g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)
            ElseIf rightvisible1 And rightvisible2 Then
                ' Only the end is inside. With the riser visible, the second tread is drawn in
                ' full. The first tread is cut at the side edge if y0 is in range; otherwise the
                ' riser starts at the horizontal edge beyond y0. With the riser off screen, only
                ' the second tread from the edge on x0's side remains.
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    p2.X = x2pix(x)
                    p2.Y = y2pix(y)
                    If mvisible Then
                        xm = x2pix(xmFloat)
                        g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)
                        If leftVisible2 Then
                            p1.X = CInt(IIf(x0 > right, x2pix(right), x2pix(left)))
                            p1.Y = y2pix(y0)
                            g.DrawLine(pen1, xm, p1.Y, p1.X, p1.Y)
                        Else
                            p1.Y = CInt(IIf(y0 > highY, y2pix(highY), y2pix(lowY)))

                        End If
                        g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                    Else
                        p1.X = CInt(IIf(x0 > right, x2pix(right), x2pix(left)))

                        p1.Y = p2.Y
                        g.DrawLine(pen1, p1, p2)
                    End If
                End If
            ElseIf leftvisible1 And leftVisible2 Then
                ' This mirrors the case above: the second tread is cut at the side edge beyond x,
                ' or the riser stops at the horizontal edge beyond y.
                If c1.clip <> clipstyles.ClipWithOneMissing Then
                    If mvisible Then
                        xm = x2pix(xmFloat)
                        g.DrawLine(pen1, p1.X, p1.Y, xm, p1.Y)
                        If rightvisible2 Then
                            p2.X = CInt(IIf(x > right, x2pix(right), x2pix(left)))
                            p2.Y = y2pix(y)
                            g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)
                        Else
                            p2.Y = CInt(IIf(y > highY, y2pix(highY), y2pix(lowY)))

                        End If
                        g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                    Else
                        p2.X = CInt(IIf(x > right, x2pix(right), x2pix(left)))
                        p2.Y = p1.Y
                        g.DrawLine(pen1, p1, p2)
                    End If
                End If

            Else
                ' Both ends are outside with the riser visible. If both y are in range, all three
                ' pieces are drawn between the side edges, but only when the samples lie beyond
                ' opposite ones. If one y is in range, its tread is cut at a side edge and the
                ' riser at a horizontal edge. If neither is, a full-height riser is drawn when y0
                ' and y lie on opposite sides.
                If (c1.clip = clipstyles.ClipWithOneMissing) Or (c1.clip = clipstyles.ClipWithTwoMissing) Then Continue For
                If mvisible Then
                    xm = x2pix(xmFloat)
                    If leftVisible2 And rightvisible2 Then
                        If x0 < left And x > right Then
                            p1.X = x2pix(left)
                            p1.Y = y2pix(y0)
                            p2.X = x2pix(right)
                            p2.Y = y2pix(y)
                            g.DrawLine(pen1, p1.X, p1.Y, xm, p1.Y)
                            g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                            g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)

                        End If
                        If x0 > right And x < left Then
                            p1.X = x2pix(right)
                            p1.Y = y2pix(y0)
                            p2.X = x2pix(left)
                            p2.Y = y2pix(y)
                            g.DrawLine(pen1, p1.X, p1.Y, xm, p1.Y)
                            g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                            g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)

                        End If
                    ElseIf leftVisible2 Then
                        p1.X = CInt(IIf(x0 > right, x2pix(right), x2pix(left)))
                        p1.Y = y2pix(y0)
                        p2.X = xm
                        p2.Y = CInt(IIf(y > highY, y2pix(highY), y2pix(lowY)))
                        g.DrawLine(pen1, p1.X, p1.Y, p2.X, p1.Y)
                        g.DrawLine(pen1, p2.X, p1.Y, p2.X, p2.Y)

                    ElseIf rightvisible2 Then
                        p1.X = xm
                        p1.Y = CInt(IIf(y0 > highY, y2pix(highY), y2pix(lowY)))
                        p2.X = CInt(IIf(x > right, x2pix(right), x2pix(left)))
                        p2.Y = y2pix(y)
                        g.DrawLine(pen1, xm, p1.Y, xm, p2.Y)
                        g.DrawLine(pen1, xm, p2.Y, p2.X, p2.Y)

                    ElseIf y0 < lowY Xor y < lowY Then
                        p1.X = xm
                        p1.Y = y2pix(lowY)
                        p2.X = p1.X
                        p2.Y = y2pix(highY)
                        g.DrawLine(pen1, p1, p2)

                    End If
                ElseIf leftVisible2 And (x0 < left Xor xmFloat < left) Then
                    p1.X = x2pix(left)
                    p1.Y = y2pix(y0)
                    p2.X = x2pix(right)
                    p2.Y = p1.Y
                    g.DrawLine(pen1, p1, p2)
                ElseIf rightvisible2 And (x < left Xor xmFloat < left) Then
                    p1.X = x2pix(left)
                    p1.Y = y2pix(y)
                    p2.X = x2pix(right)
                    p2.Y = p1.Y
                    g.DrawLine(pen1, p1, p2)
                End If
            End If
        Next i
        pen1.Dispose()

    End Sub

End Class
