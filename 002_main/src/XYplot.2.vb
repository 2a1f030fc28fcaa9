' Lays out and draws the legend, clips line segments against a rectangle, bounds axis ranges,
' finds the curve nearest a mouse click, keeps a history of zoomed areas and draws all curves,
' optionally thinned to a few samples per pixel column. CalcLegendSize measures the legend, grows
' the margins that hold it and stores its geometry in fields (ly1, ly2, llN, lioff, lixoff,
' liyoff, lineW, lieachcurve) that DrawLegend reads, so it has to run before DrawLegend.
' DrawAllCurves hands each visible curve, or a copy thinned by ReduceCurve, to DrawCurve, then
' draws the highlighted curve again on top. The area history keeps its entries in area, with
' CurrentArea as the position and areaCount as the last stored entry.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D

Partial Public Class XYplot

    '---------------------------------------------------------
    '----- legend --------------------------------------------
    '---------------------------------------------------------

    Private Sub CalcLegendSize()
        ' With the legend disabled nothing is measured, and the stored legend geometry and the
        ' margins stay as they were.
        If Not lgdenable Then Exit Sub

        Dim col, cols As Int32
        Dim c As curve
        Dim itemCount As Int32 = 0
        Dim width As Int32
        Dim legendFont As Font
        Dim markX, firstRowY, lineLength, rowHeight, textGap As Int32

        ' A digital graph with the legend in a side margin shows titles only, so no line sample or
        ' gap is reserved; DrawLegend places position 11 in the right margin and 13 in the left
        ' one.
        If gType = graphtype.digital And (LegendPosition = 11 Or LegendPosition = 13) Then
            lineLength = 0
            textGap = 0
        Else
            lineLength = 20
            textGap = 5
        End If
        legendFont = New Font("Arial", LegendFontSize, FontStyle.Regular)
        ' Metrics scale with the font size; a size of 10 gives markX 5, firstRowY 9 and rowHeight
        ' 16.
        markX = CInt(legendFont.Size * 0.5)
        firstRowY = CInt(legendFont.Size * 0.7 + 2)
        rowHeight = CInt(legendFont.Size * 1.2 + 4)

        Dim maxMark, rowsPerCol As Int32
        Dim colWidth(LegendColumns - 1) As Int32
        maxMark = 0
        Dim row, height As Int32

        ' Only curves that are both visible and marked for the legend count as items, and the
        ' largest marker among them sets the minimum spacing.
        For Each c In CV
            If c.visible And c.inLegend Then
                itemCount += 1
                maxMark = Math.Max(maxMark, c.marksize)
            End If
        Next
        ' With no items the legend gets zero size and a zero item count, and the margins are left
        ' untouched.
        If itemCount = 0 Then
            ly1 = 0
            ly2 = 0
            llN = 0
            Exit Sub
        End If
        ' Large markers widen the rows; a marker size of 10 gives a row height of at least 22,
        ' markX of at least 3 and a first row offset of at least 12.
        rowHeight = Math.Max(2 * maxMark + 2, rowHeight)
        markX = Math.Max(maxMark - 7, markX)
        firstRowY = Math.Max(maxMark + 2, firstRowY)

        col = 0
        row = 0
        width = 0
        ' Above or below the plot (10 and 12) the column count grows from one until the legend
        ' would be wider than xn minus both margins minus one; the first count that overflows is
        ' stepped back by one. If no count overflows, the For loop leaves cols at itemCount + 1,
        ' which still gives one row with one item per column.
        Select Case LegendPosition
            Case 10, 12
                For cols = 1 To itemCount
                    ' ReDim colWidth(cols) gives cols + 1 slots; the spare slot stays zero and is
                    ' skipped when the widths are summed.
                    ReDim colWidth(cols)
                    rowsPerCol = CInt(Math.Ceiling(itemCount / cols))
                    For col = 0 To colWidth.Length - 1
                        colWidth(col) = 0
                    Next
                    col = 0
                    row = 0
                    For Each c In CV
                        If Not c.visible Or Not c.inLegend Then Continue For
                        ' Items fill columns top to bottom: after rowsPerCol items the next column
                        ' starts, and each column keeps the width of its widest title as measured
                        ' with the legend font.
                        colWidth(col) = Math.Max(colWidth(col), CInt(Graphics.MeasureString(c.title, legendFont).Width))
                        row += 1
                        If row >= rowsPerCol Then
                            col += 1
                            row = 0
                        End If
                    Next
                    width = 0
                    For Each w As Int32 In colWidth
                        ' Empty columns add nothing; each used column adds its title width plus
                        ' the marker offset, the line sample and the gap.
                        If w <> 0 Then width += w + markX + lineLength + textGap
                    Next
                    If width > xn - MarginLeft - MarginRight - 1 Then
                        cols -= 1
                        If cols < 1 Then cols = 1
                        Exit For
                    End If
                Next
            ' In a side margin an analog legend takes the fewest columns whose stacked height fits
            ' the plot height, and a digital one stays in one column. Example: firstRowY 9,
            ' rowHeight 16 and five rows give 18 - 16 + 80 = 82 pixels. If no count fits, the loop
            ' ends with cols equal to itemCount.
            Case 11, 13
                cols = 1
                If gType = graphtype.analog Then
                    For cols = 1 To itemCount - 1
                        ReDim colWidth(cols)
                        rowsPerCol = CInt(Math.Ceiling(itemCount / cols))
                        height = 2 * firstRowY - rowHeight + rowsPerCol * rowHeight
                        If height < yn - mtop - mbottom - 1 Then Exit For
                    Next
                End If
            ' Positions inside the plot use the configured LegendColumns as is.
            Case Else
                cols = LegendColumns
        End Select

        ' The final pass repeats the column-major fill with the chosen column count; DrawLegend
        ' derives rowsPerCol by the same formula, so both break columns after the same items.
        rowsPerCol = CInt(Math.Ceiling(itemCount / cols))
        height = 2 * firstRowY - rowHeight + rowsPerCol * rowHeight
        For col = 0 To colWidth.Length - 1
            colWidth(col) = 0
        Next
        col = 0
        row = 0
        For Each c In CV
            If Not c.visible Or Not c.inLegend Then Continue For
            colWidth(col) = Math.Max(colWidth(col), CInt(Graphics.MeasureString(c.title, legendFont).Width))
            row += 1
            If row >= rowsPerCol Then
                col += 1
                row = 0
            End If
        Next
        width = 0
        For Each w As Int32 In colWidth
            ' Each used column gets 4 extra pixels of padding in the final width.
            If w <> 0 Then width += w + markX + lineLength + textGap + 4
        Next

        ' The legend's space is taken from the plot: at the top or bottom the box is at least as
        ' wide as the plot and mtop or mbottom grows by its height; in a side margin it becomes as
        ' tall as the plot and that margin widens. mtop, mbottom and MarginLeft are added to, not
        ' set, so each call reserves the space again.
        Select Case LegendPosition
            Case 10
                width = Math.Max(width, xn - MarginLeft - MarginRight - 1)
                mtop += height + 4
            Case 11
                MarginRight = Math.Max(width + 8, MarginRight)
                height = yn - mtop - mbottom - 1
            Case 12
                width = Math.Max(width, xn - MarginLeft - MarginRight - 1)
                mbottom += height + CInt(LabelFontSize * 0.5)
            Case 13
                MarginLeft += Math.Max(width + 8, MarginRight)
                height = yn - mtop - mbottom - 1
        End Select
        ' A digital left legend is at least mlow - 8 pixels wide.
        If gType = graphtype.digital And LegendPosition = 13 Then
            width = Math.Max(width, mlow - 8)
        End If

        ' The results go into fields DrawLegend reads: ly1 width, ly2 height, llN item count,
        ' lioff column count, lixoff row height, liyoff marker offset, lineW first row offset, and
        ' lieachcurve the per-column title widths.
        ly1 = width
        ly2 = height
        llN = itemCount
        lioff = cols
        lixoff = rowHeight
        liyoff = markX
        lineW = firstRowY
        lieachcurve = New Int32(colWidth.Length) {}
        For col = 0 To colWidth.Length - 1
            lieachcurve(col) = colWidth(col)
        Next
    End Sub

    Public Sub DrawLegend()
        ' Nothing is drawn when the legend is disabled.
        If Not lgdenable Then Exit Sub

        Dim backBrush As SolidBrush
        Dim col As Int32
        Dim c As curve
        Dim curvePen As Pen
        Dim textBrush As SolidBrush
        Dim framePen As Pen
        Dim legendFont As Font
        Dim sf As StringFormat
        Dim xLeft As Int32 = 0
        Dim markX As Int32
        Dim yTop As Int32 = 0
        Dim yOffset, lineLength, rowHeight, textGap, rowsPerCol As Int32
        Dim bmp As Bitmap
        Dim border As Int32 = 5

        bmp = New Bitmap(1, 1)
        ' Locations 1 to 9 lie inside the plot area: corners, edge middles and center. Locations
        ' 10 to 13 lie in the margin space reserved by CalcLegendSize. ly1 and
        ' ly2 must be current.
        Select Case llposition
            Case 1
                xLeft = MarginLeft + border
                yTop = mtop + border
            Case 2
                ' Horizontal centering puts the box in the middle of the plot width; with xn 600,
                ' margins 50 and 50 and ly1 100 the left edge is 50 + 200 = 250.
                xLeft = CInt(MarginLeft + (xn - MarginLeft - MarginRight - ly1) / 2)
                yTop = mtop + border
            Case 3
                xLeft = xn - MarginRight - ly1 - border
                yTop = mtop + border
            Case 4
                xLeft = xn - MarginRight - ly1 - border
                ' Vertical centering takes the middle between mtop and yn - mbottom and moves up
                ' by half the legend height.
                yTop = CInt((yn + mtop - mbottom) / 2 - ly2 / 2)
            Case 5
                xLeft = xn - MarginRight - ly1 - border
                yTop = YpixCount - mbottom - ly2 - border
            Case 6
                xLeft = CInt(MarginLeft + (xn - MarginLeft - MarginRight - ly1) / 2)
                yTop = YpixCount - mbottom - ly2 - border
            Case 7
                xLeft = MarginLeft + border
                yTop = YpixCount - mbottom - ly2 - border
            Case 8
                xLeft = MarginLeft + border
                yTop = CInt((yn + mtop - mbottom) / 2 - ly2 / 2)
            Case 9
                xLeft = CInt(MarginLeft + (xn - MarginLeft - MarginRight - ly1) / 2)
                yTop = CInt((yn + mtop - mbottom) / 2 - ly2 / 2)
            Case 10
                xLeft = MarginLeft
                ' Above the plot the box ends 4 pixels over the plot top, inside the band
                ' CalcLegendSize added to mtop.
                yTop = mtop - 4 - ly2
            Case 11
                xLeft = xn - MarginRight + 4
                yTop = mtop
            Case 12
                xLeft = MarginLeft
                yTop = YpixCount - 4 - ly2
            Case 13
                xLeft = 4
                yTop = mtop
        End Select

        backBrush = New SolidBrush(bcol)
        framePen = New Pen(fcol)
        textBrush = New SolidBrush(fcol)
        ' The box is filled with the background color and framed in the foreground color, which
        ' the titles also use.
        g.FillRectangle(backBrush, xLeft, yTop, ly1, ly2)
        g.DrawRectangle(framePen, xLeft, yTop, ly1, ly2)
        col = 0
        Dim row As Int32 = 0
        legendFont = New Font("Arial", LegendFontSize, FontStyle.Regular)
        markX = liyoff
        yOffset = lineW
        Dim xPos As Int32 = xLeft + markX
        ' In a digital side legend rows are spaced digiheight apart instead of the measured row
        ' height, starting 0.3 of a row below digitopmargin, with no line sample or gap.
        If gType = graphtype.digital And (LegendPosition = 11 Or LegendPosition = 13) Then
            rowHeight = digiheight
            lineLength = 0
            textGap = 0
            yOffset = CInt(digitopmargin + 0.3 * digiheight)
        Else
            rowHeight = lixoff
            lineLength = 20
            textGap = 5
        End If
        sf = New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        ' rowsPerCol uses the same formula as CalcLegendSize, so the widths in lieachcurve match
        ' the columns drawn here.
        rowsPerCol = CInt(Math.Ceiling(llN / lioff))
        curvePen = New Pen(Color.Black)

        Dim yPos, arrowHalf, arrowX, arrowY, arrowEnd As Int32
        Dim arrow As Point()
        For Each c In CV
            ' Pen width and color are set for every curve, including those then skipped.
            curvePen.Width = CSng(c.linewidth)
            curvePen.Color = My.Forms.Main.ColorFromNo(c.linecolorno).color
            ' In a digital side legend a visible curve left out of the legend still takes a row,
            ' and rowsPerCol grows with it so the column break is not reached early; later titles
            ' keep the row of their curve's place in CV.
            If Not c.visible Or Not c.inLegend Then
                If c.visible And gType = graphtype.digital And (LegendPosition = 11 Or LegendPosition = 13) Then
                    row += 1
                    rowsPerCol += 1
                End If
                Continue For
            End If
            yPos = yTop + yOffset + row * rowHeight
            ' A digital curve whose row lies past NumberOfFitCurves does not fit. Gray down-pointing
            ' triangles are drawn along the bottom and drawing stops, so no later titles are
            ' drawn.
            If gType = graphtype.digital And (LegendPosition = 11 Or LegendPosition = 13) And c.digiYindex > NumberOfFitCurves Then
                'more curves below: draw arrows
                arrowHalf = CInt(0.5 * LegendFontSize)
                ' The triangles start 2 pixels below the plot bottom; with a positive step the
                ' loop runs while arrowX is at most XpixCount - 0.2 * ly1 on the right and ly1 -
                ' arrowHalf on the left.
                arrowY = yn - mbottom + 2
                If LegendPosition = 11 Then
                    arrowEnd = CInt(XpixCount - ly1 * 0.2)
                Else
                    arrowEnd = ly1 - arrowHalf
                End If
                ' Example: ly1 100, LegendFontSize 10 gives arrowHalf 5, a first triangle
                ' at xLeft + 25, a step of 40, and triangles 10 px wide and 5 px tall.
                For arrowX = xLeft + CInt(ly1 / 4) To arrowEnd Step CInt(ly1 / 2) - 2 * arrowHalf
                    arrow = {New Point(arrowX, arrowY), New Point(arrowX + 2 * arrowHalf, arrowY), New Point(arrowX + arrowHalf, arrowY + arrowHalf)}
                    If InvertBackground Then
                        g.FillPolygon(New SolidBrush(Color.LightGray), arrow)
                    Else
                        g.FillPolygon(New SolidBrush(Color.Gray), arrow)
                    End If
                Next
                Exit Sub
            End If
            ' A line sample is drawn only for curves whose points are connected.
            If c.connect <> connectstyles.none Then
                g.DrawLine(curvePen, xPos, yPos, xPos + lineLength, yPos)
            End If
            ' And binds tighter than Or, so markers are drawn for analog graphs and for any graph
            ' whose legend is not in a side margin. Round caps are set on the pen before the
            ' marker bitmap is built from it.
            If gType = graphtype.analog Or LegendPosition <> 11 And LegendPosition <> 13 Then
                curvePen.StartCap = LineCap.Round
                curvePen.EndCap = LineCap.Round
                bmp = markerBmp(c.marktype, c.marksize, curvePen, c.transpmarker)
                DrawMarkerBmp(New Point(CInt(xPos + lineLength / 2), yPos), bmp)
            End If
            If gType = graphtype.digital And LegendPosition = 13 Then
                sf.Alignment = StringAlignment.Far
                ' A left digital legend right-aligns titles at ly1 - 2 so they end next to
                ' the traces. The Far alignment stays set for the rest of the loop.
                g.DrawString(c.title, legendFont, textBrush, ly1 - 2, yPos, sf)
            Else
                ' Otherwise the title starts after the line sample and gap and is centered
                ' vertically on the row by the LineAlignment setting.
                g.DrawString(c.title, legendFont, textBrush, xPos + lineLength + textGap, yPos, sf)
            End If
            row += 1
            ' After rowsPerCol titles x moves right by the marker offset, line sample, gap and the
            ' column's widest title, without the 4 pixels of padding added to the box width.
            If row >= rowsPerCol Then
                xPos += markX + lineLength + textGap + lieachcurve(col)
                col += 1
                row = 0
            End If
        Next
    End Sub


    '---------------------------------------------------------
    '----- auxiliary functions for fast curve drawing --------
    '---------------------------------------------------------

    Private Sub DefineClipRectangle(ByRef x0 As Double, ByRef y0 As Double, ByRef x1 As Double, ByRef y1 As Double, _
                                      ByRef xF As Double, ByRef xL As Double, ByRef yF As Double, ByRef yL As Double, _
                                      ByRef xS As Double, ByRef yS As Double)

        ' Returns in xS and yS the point where the segment from (x0, y0) toward (x1, y1) meets the
        ' rectangle xF..xL by yF..yL; only xS and yS are written. fx and fy are the fractions of
        ' the segment at which it reaches the crossed x or y bound, or 1 when that end coordinate
        ' lies in range. Example: (0, 0) to (10, 5) with bounds 0..4 gives fx 0.4 and fy 0.8, and
        ' the smaller 0.4 yields (4, 2). The fractions lie in 0..1 only when the start point is
        ' inside.
        Dim fx, fy As Double

        fx = 1
        fy = 1

        If (x1 < xF) Then fx = Math.Abs((x0 - xF) / (x0 - x1))
        If (x1 > xL) Then fx = Math.Abs((xL - x0) / (x1 - x0))

        If (y1 < yF) Then fy = Math.Abs((y0 - yF) / (y0 - y1))
        If (y1 > yL) Then fy = Math.Abs((yL - y0) / (y1 - y0))

        ' When x0 equals x1 with x1 outside the x bounds the division gives infinity and the y
        ' fraction alone decides; the horizontal case below mirrors this.
        If Double.IsInfinity(fx) Then
            'vertical line
            xS = x0 + fy * (x1 - x0)
            yS = y0 + fy * (y1 - y0)
            Exit Sub
        End If

        If Double.IsInfinity(fy) Then
            'horizontal line
            xS = x0 + fx * (x1 - x0)
            yS = y0 + fx * (y1 - y0)
            Exit Sub
        End If

        xS = x0 + Math.Min(fx, fy) * (x1 - x0)
        yS = y0 + Math.Min(fx, fy) * (y1 - y0)

    End Sub

    Private Sub DefineClipRectangleLine(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, _
                                        ByVal xF As Double, ByVal xL As Double, ByVal yF As Double, ByVal yL As Double, _
                                        ByRef sx As Double, ByRef sy As Double)

        ' Clipping runs in float pixel coordinates, so the cut point lies on the segment as it is
        ' drawn, and is then mapped back to data values in sx and sy.
        Dim x0b As Double = x2pixFloat(x0)
        Dim sxb, xLb, xFb As Double
        Dim x1b As Double = x2pixFloat(x1)
        ' The pixel bounds are put in ascending order because mapping to pixels may reverse their
        ' order.
        xFb = Math.Min(x2pixFloat(xF), x2pixFloat(xL))
        xLb = Math.Max(x2pixFloat(xF), x2pixFloat(xL))
        Dim y0b As Double = y2pixFloat(y0)
        Dim syb, yLb, yFb As Double
        Dim y1b As Double = y2pixFloat(y1)
        yFb = Math.Min(y2pixFloat(yL), y2pixFloat(yF))
        yLb = Math.Max(y2pixFloat(yL), y2pixFloat(yF))

        DefineClipRectangle(x0b, y0b, x1b, y1b, xFb, xLb, yFb, yLb, sxb, syb)
        sx = Pix2xFloat(sxb)
        sy = Pix2yFloat(syb)
    End Sub

    Private Sub ReduceMinMaxX()
        ' Keeps the x range positive and nonempty: x_min is held in 1e-100..1e99 and x_max at
        ' least 0.1 percent above it and at most 1e100; x_min 0 and x_max 0 become 1e-100 and
        ' 1.001e-100.
        x_min = Math.Max(x_min, 1.0E-100)
        x_min = Math.Min(x_min, 1.0E+99)
        x_max = Math.Max(x_min * 1.001, x_max)
        x_max = Math.Min(x_max, 1.0E+100)
    End Sub
    Private Sub ReduceMinMaxY()
        ' Same bounds for the y range.
        ymin = Math.Max(ymin, 1.0E-100)
        ymin = Math.Min(ymin, 1.0E+99)
        ymax = Math.Max(ymin * 1.001, ymax)
        ymax = Math.Min(ymax, 1.0E+100)
    End Sub

    '---get closest curve and its sweeps from mouse click position--
    Friend Sub ClosestCurveAndSweep(ByVal xpix0 As Int32, ByVal ypix0 As Int32, _
                                     ByRef curveIDX As Int32, ByRef sweepNo As Int32, _
                                     ByRef idx1 As Int32, ByRef idx2 As Int32)
        ' With no curves the outputs are left untouched.
        If CurveList.Count < 1 Then Exit Sub

        ' A negative curveIDX on entry searches every curve, otherwise only that one, clamped to
        ' the last index. The outputs change only when a candidate lies closer than the best so
        ' far, so a click near no sweep leaves them as given.
        curveIDX = Math.Min(curveIDX, CurveList.Count - 1)
        Dim j, j0, j1 As Int32
        If curveIDX < 0 Then
            j0 = 0
            j1 = CurveList.Count - 1
        Else
            j0 = curveIDX
            j1 = curveIDX
        End If
        Dim sw0, sw1 As Int32
        Dim i1, i2 As Int32
        Dim ip1, ip2 As Int32
        Dim xs, ys As Double
        Dim y As Double
        Dim xs1, xs2 As Double
        Dim x1, x2 As Int32
        Dim yDist, yCurve As Int32
        ' mindist starts far above any pixel distance so the first candidate is taken; the strict
        ' comparison keeps the earlier curve or sweep on ties.
        Dim mindist As Int32 = 1000000
        ' A sweep is still considered when the click lies up to 10 pixels beyond either of its
        ' ends.
        Dim dxSample As Int32 = 10  'maximum pixel distance in x

        ' The click is turned into data coordinates for interpolation; distances are measured in
        ' pixels along y only.
        xs = Pix2x(xpix0)
        ys = Pix2y(ypix0)
        For j = j0 To j1
            With CurveList.Item(j)
                ' The search ends at the first curve whose digital row is past NumberOfFitCurves. Later
                ' curves are not checked.
                If .digiYindex > NumberOfFitCurves Then Exit For
                If Not .visible Then Continue For
                'forward trace
                If .forwardtrace Then
                    ' Forward sweeps are numbered 1, 2, ... and back sweeps -1, -2, ...; the
                    ' indices i1 and i2 returned by SweepIndexRange serve as the sweep's ends.
                    For sw0 = 0 To .posSweepStartIdx.Count - 1
                        sw1 = sw0 + 1
                        .SweepIndexRange(sw1, i1, i2)
                        xs1 = .data(i1).x
                        xs2 = .data(i2).x
                        x1 = x2pix(xs1) : x2 = x2pix(xs2)
                        ' A sweep is skipped when the click lies left of its start and more than
                        ' 10 pixels away, or right of its end and more than 10 pixels away.
                        If xs < xs1 And Math.Abs(xpix0 - x1) > dxSample Then Continue For
                        If xs > xs2 And Math.Abs(xpix0 - x2) > dxSample Then Continue For
                        'x is inside a sweep or close to a sample
                        y = ipolYofSweepIndices(xs, CurveList.Item(j), sw1, ip1, ip2)
                        'distance from curve
                        If gType = graphtype.digital Then
                            With CurveList.Item(j)
                                ' On a digital graph the curve sits at its high row when the
                                ' interpolated value exceeds digiThreshold or digiDisplayType is
                                ' above zero, and at its low row otherwise.
                                If y > .digiThreshold Or .digiDisplayType > 0 Then
                                    yCurve = .digiYhighPix
                                Else
                                    yCurve = .digiYlowPix
                                End If
                            End With
                        Else
                            yCurve = y2pix(y)
                        End If
                        yDist = Math.Abs(ypix0 - yCurve)
                        If yDist < mindist Then
                            curveIDX = j : sweepNo = sw1 : mindist = yDist : idx1 = ip1 : idx2 = ip2
                        End If
                    Next sw0
                End If
                'backtrace
                If .backtrace Then
                    For sw0 = 0 To .negSweepStartIdx.Count - 1
                        sw1 = -sw0 - 1
                        .SweepIndexRange(sw1, i1, i2)
                        ' For back sweeps the end indices are taken in reverse, so xs1 and xs2 are
                        ' compared the same way as for forward sweeps.
                        xs1 = .data(i2).x
                        xs2 = .data(i1).x
                        x1 = x2pix(xs1) : x2 = x2pix(xs2)
                        If xs < xs1 And Math.Abs(xpix0 - x1) > dxSample Then Continue For
                        If xs > xs2 And Math.Abs(xpix0 - x2) > dxSample Then Continue For
                        'x is inside a sweep or close to a sample
                        y = ipolYofSweepIndices(xs, CurveList.Item(j), sw1, ip1, ip2)
                        'distance from curve
                        yCurve = y2pix(y)
                        ' Back sweep distances use y2pix of the interpolated value on every graph
                        ' type, with no digital high or low row.
                        yDist = Math.Abs(ypix0 - yCurve)
                        If yDist < mindist Then
                            curveIDX = j : sweepNo = sw1 : mindist = yDist : idx1 = ip1 : idx2 = ip2
                        End If
                    Next sw0
                End If
            End With
        Next j

    End Sub

    '---------------------------------------------------------
    '----- area memory ---------------------------------------
    '---------------------------------------------------------

    Public Sub StoreArea()
        ' Nothing is stored when the current ranges equal the entry at the current position; a
        ' negative CurrentArea skips that comparison and the first store lands at index 0.
        If CurrentArea >= 0 AndAlso (rangesAreEqual(area(CurrentArea).X, Xrange) And rangesAreEqual(area(CurrentArea).Y, Yrange)) Then Exit Sub
        ' At areaMax the history is full: entries move down one slot, dropping the oldest, and the
        ' new ranges overwrite the top slot. With areaMax 3, slots 1, 2 and 3 move to 0, 1 and 2
        ' and the new entry goes to 3.
        If CurrentArea = areaMax Then
            Dim i As Int32
            For i = 0 To CurrentArea - 1
                area(i) = area(i + 1)
            Next
        Else
            CurrentArea += 1
        End If
        ' Setting areaCount to the new position discards any entries that lay ahead of it after
        ' stepping back with LastArea.
        areaCount = CurrentArea
        area(CurrentArea).X = Xrange
        area(CurrentArea).Y = Yrange
    End Sub

    Public Sub NextArea()
        ' NextArea and LastArea move within 0..areaCount and restore both ranges from the entry
        ' they land on; at either end they do nothing.
        If CurrentArea < areaCount Then
            CurrentArea += 1
            Xrange = area(CurrentArea).X
            Yrange = area(CurrentArea).Y
        End If
    End Sub

    Public Function AvailableNext() As Int32
        ' Number of steps NextArea can still take; AvailablePrevious gives the steps LastArea can
        ' take.
        Return areaCount - CurrentArea
    End Function

    Public Function AvailablePrevious() As Int32
        Return CurrentArea
    End Function

    Public Sub LastArea()
        If CurrentArea > 0 Then
            CurrentArea -= 1
            Xrange = area(CurrentArea).X
            Yrange = area(CurrentArea).Y
        End If
    End Sub

    Public Sub ResetAreaMem()
        ' The current entry becomes the only one, at index 0.
        area(0) = area(CurrentArea)
        CurrentArea = 0
        areaCount = 0
    End Sub

    Public Sub Clearcurves()
        CV.Clear()
    End Sub

    '---------------------------------------------------------
    '----- curve drawing -------------------------------------
    '---------------------------------------------------------

    Private Sub DrawAllCurves()
        ' With no visible curves nothing is drawn, which also keeps the divisions by
        ' NumberVisibleCurves below from dividing by zero.
        If NumberVisibleCurves = 0 Then Exit Sub

        Dim i As Int32
        Dim highlightNo As Int32 = 0
        Dim curveNo As Int32 = 0
        Dim reduced, highlighted As curve

        For i = 0 To CV.Count - 1
            If Not CV(i).visible Then Continue For
            ' With fast drawing on, each curve is drawn from a thinned copy that carries its
            ' properties; a digital copy with fewer than two samples falls back to the full curve.
            ' The second argument is the curve's position among visible curves as a fraction, 0.5
            ' for the third of four.
            If My.Forms.Options.ckbFastCurveDraw.Checked And CV(i).samples > XpixCount * 0 Then
                reduced = New curve
                CV(i).copyMyProperties(reduced)
                ReduceCurve(CV(i), reduced)
                If gType = graphtype.digital And reduced.samples < 2 Then
                    DrawCurve(CV(i), curveNo / NumberVisibleCurves, False, False)
                Else
                    DrawCurve(reduced, curveNo / NumberVisibleCurves, False, False)
                End If
            Else
                DrawCurve(CV(i), curveNo / NumberVisibleCurves, False, False)
            End If
            ' highlightNo records the visible position of the highlighted curve, used when the
            ' full curve is redrawn below.
            If i = HighlightCurveIdx Then highlightNo = curveNo
            curveNo += 1
        Next

        ' The highlighted curve is drawn again over all others in two passes, the third argument
        ' True then False, with smoothing reset to Default before the second pass; mode 2 passes
        ' True as the fourth argument. An index outside CV skips this step.
        If HighlightMode > 0 Then
            If HighlightCurveIdx < 0 Or HighlightCurveIdx > CV.Count - 1 Then Exit Sub
            If My.Forms.Options.ckbFastCurveDraw.Checked And CV(HighlightCurveIdx).samples > XpixCount * 0 Then
                highlighted = New curve
                CV(HighlightCurveIdx).copyMyProperties(highlighted)
                ReduceCurve(CV(HighlightCurveIdx), highlighted)
                If gType = graphtype.digital And highlighted.samples < 2 Then
                    DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, True, True)
                    DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, False, True)
                ElseIf HighlightMode = 2 Then
                    ' A thinned copy in mode 2 gets its data properties recalculated first and is
                    ' drawn with fraction 0.
                    highlighted.CalcDataProperties()
                    DrawCurve(highlighted, 0, True, True)
                    g.SmoothingMode = SmoothingMode.Default
                    DrawCurve(highlighted, 0, False, True)
                Else
                    DrawCurve(highlighted, 0, True, False)
                    g.SmoothingMode = SmoothingMode.Default
                    DrawCurve(highlighted, 0, False, False)
                End If
            ElseIf HighlightMode = 2 Then
                DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, True, True)
                g.SmoothingMode = SmoothingMode.Default
                DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, False, True)
            Else
                DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, True, False)
                g.SmoothingMode = SmoothingMode.Default
                DrawCurve(CV(HighlightCurveIdx), highlightNo / NumberVisibleCurves, False, False)
            End If
        End If
    End Sub

    '---number of samples inside the x range---
    Private Function CountSamplesInXRange(ByVal c As curve) As Int32
        ' Counts samples whose x passes valueIsInRange for x_min and x_max; an empty curve gives
        ' 0.
        Dim n As Int32 = 0
        Dim i As Int32
        For i = 0 To c.samples - 1
            If valueIsInRange(c.data(i).x, x_min, x_max) Then
                n += 1
            End If
        Next
        Return n
    End Function

    '---keep first, min, max and last sample of each pixel column---
    Private Sub ReduceCurve(ByVal src As curve, ByVal dst As curve)
        ' Builds dst from a subset of src samples in the order collected: inside the x range,
        ' samples in the same pixel column are cut to the first, lowest, highest and last; outside
        ' the range a sample is kept only where the curve enters, leaves or jumps across the
        ' range, so lines to off-screen points still reach the edge. idx holds the chosen source
        ' indices and n their count.
        Dim inside As Boolean
        Dim first As Int32 = 0
        Dim last As Int32 = 0
        Dim lastAdded, i As Int32
        Dim inColumn As Boolean
        Dim iMax As Int32 = 0
        Dim iMin As Int32 = 0
        Dim n As Int32 = 0
        ' idx is sized to src, so zero samples give an empty array and an empty dst.
        Dim idx(src.samples - 1) As Int32
        Dim xv As Double
        Dim isBelow As Boolean
        Dim wasBelow As Boolean = False
        Dim colStart As Double = 0
        Dim colEnd As Double = 0
        Dim xMax As Double
        ' Bounds are sorted, so x_min and x_max may come in either order.
        Dim xMin As Double = Math.Min(x_min, x_max)
        xMax = Math.Max(x_min, x_max)
        Dim pix As Int32

        ' lastAdded marks the outside sample stored last, so it is not stored twice when the curve
        ' re-enters the range.
        lastAdded = -1
        inColumn = False
        For i = 0 To src.samples - 1
            xv = src.data(i).x
            inside = valueIsInRange(xv, xMin, xMax)
            If inside Then
                If i = 0 Then
                    inColumn = True
                    ' A column spans the data x of its pixel plus and minus half a pixel; later
                    ' samples inside that span join it.
                    pix = x2pix(xv)
                    colStart = Pix2xFloat(pix - 0.5)
                    colEnd = Pix2xFloat(pix + 0.5)
                    first = 0
                    iMin = 0
                    iMax = 0
                ElseIf Not inColumn Then
                    ' Entering the range from outside keeps the preceding outside sample so the
                    ' line from it to the edge is drawn.
                    If Not (lastAdded = i) And Not (lastAdded = i - 1) Then
                        idx(n) = i - 1
                        n += 1
                    End If
                    inColumn = True
                    pix = x2pix(xv)
                    colStart = Pix2xFloat(pix - 0.5)
                    colEnd = Pix2xFloat(pix + 0.5)
                    first = i
                    iMin = i
                    iMax = i
                    last = i
                ElseIf valueIsInRange(xv, colStart, colEnd) Then
                    ' Strict comparisons keep the earliest index on ties, so iMin and iMax are
                    ' never the same index unless both are first.
                    If src.data(i).y < src.data(iMin).y Then iMin = i
                    If src.data(i).y > src.data(iMax).y Then iMax = i
                    last = i
                Else
                    ' Flushing a column keeps first always, iMin and iMax only when they differ
                    ' from first and last, and last when the column has more than one sample.
                    ' Example: y values 3, 1, 4, 1, 5 at indices 0 to 4 give iMin 1 and iMax 4,
                    ' which equals last, so 0, 1 and 4 are kept.
                    idx(n) = first
                    n += 1
                    If Not (iMin = first) And Not (iMin = last) Then
                        idx(n) = iMin
                        n += 1
                    End If
                    If Not (iMax = first) And Not (iMax = last) Then
                        idx(n) = iMax
                        n += 1
                    End If
                    If last <> first Then
                        idx(n) = last
                        n += 1
                    End If
                    ' The current sample starts the next column.
                    pix = x2pix(xv)
                    colStart = Pix2xFloat(pix - 0.5)
                    colEnd = Pix2xFloat(pix + 0.5)
                    first = i
                    iMin = i
                    iMax = i
                    last = i
                End If
            ElseIf Not inColumn Then
                ' For samples before any in range, wasBelow records which side of the range the
                ' curve is on.
                If i = 0 Then
                    wasBelow = xv < xMin
                Else
                    isBelow = xv < xMin
                    ' A side change with no sample inside means a segment crosses the whole range,
                    ' so both its ends are kept, the earlier one only if it was not just stored.
                    If isBelow <> wasBelow Then
                        If n = 0 OrElse idx(n - 1) <> i - 1 Then
                            idx(n) = i - 1
                            n += 1
                        End If
                        idx(n) = i
                        n += 1
                        lastAdded = i
                        wasBelow = isBelow
                    End If
                End If
            Else
                ' Leaving the range flushes the open column and keeps the first outside sample,
                ' for the line out to the edge.
                idx(n) = first
                n += 1
                If Not (iMin = first) And Not (iMin = last) Then
                    idx(n) = iMin
                    n += 1
                End If
                If Not (iMax = first) And Not (iMax = last) Then
                    idx(n) = iMax
                    n += 1
                End If
                If last <> first Then
                    idx(n) = last
                    n += 1
                End If
                idx(n) = i
                n += 1
                lastAdded = i
                inColumn = False
            End If
        Next
        ' A column still open when the samples run out is flushed the same way.
        If inColumn Then
            idx(n) = first
            n += 1
            If Not (iMin = first) And Not (iMin = last) Then
                idx(n) = iMin
                n += 1
            End If
            If Not (iMax = first) And Not (iMax = last) Then
                idx(n) = iMax
                n += 1
            End If
            If last <> first Then
                idx(n) = last
                n += 1
            End If
        End If

        ' dst receives only x and y of the chosen samples; its other properties are those the
        ' caller copied in, as DrawAllCurves does with copyMyProperties.
        dst.data = New DblPoint(n - 1) {}
        dst.samples = n
        For i = 0 To n - 1
            dst.data(i).x = src.data(idx(i)).x
            dst.data(i).y = src.data(idx(i)).y
        Next
        ' Data properties are recalculated only for curves with grid-spaced markers of nonzero
        ' size.
        If src.markfreq = markfrequencies.grid And src.marksize > 0 Then
            dst.CalcDataProperties()
        End If
    End Sub

End Class
