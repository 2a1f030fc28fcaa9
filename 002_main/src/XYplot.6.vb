' Works out grid spacing and snapped limits for the plot axes, measures the widest tick labels,
' and draws major and minor grid lines with their labels for linear axes, logarithmic axes and a
' fixed-pixel Y pattern. CalculateAxisGrid chooses the grid routine for each axis. For a linear Y
' axis it sets the step yt, the label divisor amyd and the snapped limits, and the measuring and
' painting routines then read these fields, so they depend on it having run. The painters find
' grid positions through the nextHigher and nextLower helpers, which walk from a start value by
' the major or the minor step, and map values to pixels with x2pix and y2pix on the shared
' Graphics g. Linear labels show value / amyd rounded to six decimals, while logarithmic labels
' come from ygrid2string and xgrid2string. Pen and text colours come from the fields that
' SetColors fills.
Option Strict On
Option Explicit On

Imports System.Math

Partial Public Class XYplot

    ''' <summary>
    ''' Snaps the linear Y limits outward to whole grid steps and sets the major spacing yt and
    ''' the label divisor amyd for them.
    ''' </summary>
    Private Sub CalculateAxisGrid_y()

        Dim loop1 As Integer
        Dim dmax As Double
        Dim dmin As Double
        ' Two passes are needed because snapping widens the range, which can change the spacing
        ' niceIncrement picks; the second pass recomputes the spacing and snaps again to
        ' it. loop1 is only a counter.
        For loop1 = 0 To 1
            dmin = ymin
            dmax = ymax
            Dim yrange_abs As Double = Abs(ymax - ymin)
            ' yt must come out positive: every linear grid walk below steps by it and would
            ' never end on zero.
            yt = niceIncrement(yrange_abs, _maxGridCountY, yMint)

            ' amyd changes only when AutoYaxisScale is set; otherwise the divisor from earlier
            ' stays. In absolute mode it follows the larger magnitude of the two limits, and
            ' otherwise it follows the major step. Either value is scaled by
            ' AutoAxisScaleDecimalFactor before stepEngineering.
            If AutoYaxisScale Then
                If My.Forms.Options.ckbAutoAxisScalingAbsolute.Checked Then
                    amyd = stepEngineering(Max(Abs(ymax), Abs(ymin)) * AutoAxisScaleDecimalFactor)
                Else
                    amyd = stepEngineering(yt * AutoAxisScaleDecimalFactor)
                End If
            End If

            ' gridCount selects snapping: 0 leaves the limits as they are, 1 snaps to the minor step
            ' yt / yMint, any other positive value snaps to the major step.
            If gridCount > 0 Then
                Dim grid_max As Double
                Dim grid_min As Double
                Dim grid_step As Double
                If gridCount = 1 Then
                    grid_step = yt / yMint
                Else
                    grid_step = yt
                End If
                grid_min = Min(ymin, ymax)
                grid_max = Max(ymin, ymax)
                ' With step 2 and limits 3.1 and 9, Floor(1.55) gives 2 and Ceiling(4.5) gives 10.
                ' The relative 1e-9 nudge stops a limit that sits a rounding error past a grid
                ' line from jumping a whole step: 10.0000000001 still snaps to 10, and
                ' 3.9999999999 snaps to 4.
                grid_min = grid_step * Floor((grid_min + 0.000000001 * Abs(grid_min)) / grid_step)
                grid_max = grid_step * Ceiling((grid_max - 0.000000001 * Abs(grid_max)) / grid_step)
                ' Keeps the axis direction: on a reversed axis ymin stays the larger limit.
                If ymin < ymax Then
                    ymin = grid_min
                    ymax = grid_max
                Else
                    ymax = grid_min
                    ymin = grid_max
                End If
            End If

        Next loop1

    End Sub

    ''' <summary>
    ''' LogX and LogY are checked independently, so each axis gets its own routine: only a linear Y
    ''' axis goes through CalculateAxisGrid_y.
    ''' </summary>
    Private Sub CalculateAxisGrid()
        If LogX Then
            GridAutoExtension()
        Else
            AxisAutoExtension()
        End If

        If LogY Then
            yGridAutoExtension()
        Else
            CalculateAxisGrid_y()
        End If
    End Sub

    ''' <summary>
    ''' Returns the pixel width of the widest linear Y label between the limits, plus the width of
    ''' the unit text when UnitsAtAxis is set. Each label is built the way PaintYLabel builds it
    ''' (value / amyd rounded to six decimals, then unitPrefix(amyd) &amp; us), so the measured
    ''' width matches the drawn text. It needs g, yt and amyd to be set already.
    ''' </summary>
    Private Function longestIntegerYLabelLength() As Integer

        Dim i As Integer
        Dim s As String
        Dim mfont As Font
        Dim lengthMax As Integer
        lengthMax = 0

        ' Same family and size as the label painters use, so MeasureString widths match the drawn
        ' text.
        mfont = New Font("Arial", GridFontSz, FontStyle.Regular)

        Dim size_text As Integer
        Dim s_units As String
        Dim sub_loop As Double
        ' Grid positions start at a multiple of yt at or below the lower limit, so labels fall
        ' on the same values the painter uses.
        Dim grid_min As Double = Floor(Min(ymin, ymax) / yt) * yt

        i = 0
        ' The relative 1e-9 tolerance on both ends keeps ticks on the limits included despite
        ' rounding in grid_min + i * yt.
        Do While grid_min + i * yt <= Max(ymax, ymin) + 0.000000001 * Abs(Max(ymax, ymin))
            sub_loop = grid_min + i * yt

            If sub_loop >= Min(ymin, ymax) - 0.000000001 * Abs(Min(ymin, ymax)) Then
                s = Round(sub_loop / amyd, 6).ToString
                ' CInt rounds each width to whole pixels before the comparison.
                lengthMax = Max(CInt(g.MeasureString(s, mfont).Width), lengthMax)
            End If
            i = i + 1
        Loop

        ' The unit suffix is measured once and added to the widest number, because the painter
        ' appends the same suffix to every label.
        If UnitsAtAxis Then
            s_units = unitPrefix(amyd) & us
            size_text = CInt(g.MeasureString(s_units, mfont).Width)
            lengthMax = lengthMax + size_text
        End If
        Return lengthMax

    End Function

    ''' <summary>
    ''' Log counterpart: measures each ygrid2string label with zero digits, the form
    ''' PaintGridLines_y_log draws, from the first major grid line at or above ymin up to ymax.
    ''' </summary>
    Private Function longestIntegerYLabelLength_log() As Integer
        Dim s As String
        Dim mfont As Font
        Dim lengthMax As Integer
        lengthMax = 0

        mfont = New Font("Arial", GridFontSz, FontStyle.Regular)

        Dim size_text As Integer
        Dim s_units As String
        ' Starting just below ymin lets a limit that lies exactly on a grid line count, since
        ' nextHigherYgrid is called with allowEqual False.
        Dim y_loop As Double = ymin * 0.999999
        y_loop = nextHigherYgrid(y_loop, False)

        ' Each pass moves upward because nextHigherYgrid with allowEqual False returns a value
        ' above its argument when yt > 1.
        Do While y_loop <= ymax
            s = ygrid2string(y_loop, 0)
            lengthMax = Max(CInt(g.MeasureString(s, mfont).Width), lengthMax)
            y_loop = nextHigherYgrid(y_loop, False)
        Loop

        If UnitsAtAxis Then
            s_units = unitPrefix(amyd) & us
            size_text = CInt(g.MeasureString(s_units, mfont).Width)
            lengthMax = lengthMax + size_text
        End If
        Return lengthMax
    End Function

    ''' <summary>
    ''' Returns half the pixel width of the first linear X label at or above the lower limit, plus
    ''' half the unit text width. Half widths are used because PaintXLabel centres labels on their
    ''' ticks, so only half a label reaches past the tick toward the edge.
    ''' </summary>
    Private Function longestIntegerXLabelLength() As Integer
        Dim i As Integer
        Dim s As String
        Dim mfont As Font
        Dim lengthMax As Integer
        lengthMax = 0

        mfont = New Font("Arial", GridFontSz, FontStyle.Regular)

        Dim size_text As Integer
        Dim s_units As String
        Dim sub_loop As Double
        Dim grid_min As Double = Floor(Min(x_min, x_max) / xt) * xt

        i = 0
        Do While grid_min + i * xt <= Max(x_max, x_min) + 0.000000001 * Abs(Max(x_max, x_min))
            sub_loop = grid_min + i * xt
            If sub_loop >= Min(x_min, x_max) - 0.000000001 * Abs(Min(x_min, x_max)) Then
                s = Round(sub_loop / amxd, 6).ToString
                lengthMax = CInt(Max(g.MeasureString(s, mfont).Width / 2, lengthMax))
                ' Exit Do ends the walk at the first value in range, so only the leftmost label is
                ' measured. For example, limits 0.3..5 with xt = 1 give grid_min 0, skip 0, and
                ' measure the label for 1.
                Exit Do
            End If
            i = i + 1
        Loop

        If UnitsAtAxis Then
            s_units = unitPrefix(amxd) & hus
            size_text = CInt(g.MeasureString(s_units, mfont).Width)
            lengthMax = lengthMax + CInt(size_text / 2)
        End If
        Return lengthMax
    End Function

    ''' <summary>
    ''' Log X counterpart. lengthMax is replaced rather than maximised on each pass, so the result
    ''' comes from the last major grid label at or below x_max (within a relative 1e-6), halved,
    ''' plus half the unit text width.
    ''' </summary>
    Private Function longestIntegerXLabelLength_log() As Integer
        Dim s As String
        Dim mfont As Font
        Dim lengthMax As Integer
        lengthMax = 0

        mfont = New Font("Arial", GridFontSz, FontStyle.Regular)

        Dim size_text As Integer
        Dim s_units As String
        ' Starting 1e-6 below x_min lets a grid line lying exactly on x_min be the first one
        ' found, since allowEqual is False.
        Dim x_loop As Double = x_min * 0.999999
        x_loop = nextHigherXgrid(x_loop, False)

        Do While x_loop * 0.999999 <= x_max
            s = xgrid2string(x_loop, 0)
            lengthMax = CInt(g.MeasureString(s, mfont).Width / 2)
            x_loop = nextHigherXgrid(x_loop, False)
        Loop

        If UnitsAtAxis Then
            s_units = unitPrefix(amxd) & hus
            size_text = CInt(g.MeasureString(s_units, mfont).Width)
            lengthMax = lengthMax + CInt(size_text / 2)
        End If
        Return lengthMax
    End Function

    ''' <summary>
    ''' Draws log Y minor lines from the first minor grid value above ymin through ymax, each ending
    ''' one pixel inside the left and right plot edges. The 0.999999 factor in the loop lets a line
    ''' lying exactly on ymax, or a rounding error above it, still be drawn.
    ''' </summary>
    Private Sub PaintMinorGridLines_y_log()
        Dim bPen As Pen
        Dim y_loop As Double = ymin
        y_loop = nextHigherYmgrid(y_loop, False)
        bPen = New Pen(hgcol)
        bPen.Width = MinorGridLineWidth

        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Do While y_loop * 0.999999 <= ymax
            g.DrawLine(bPen, x2pix(x_min) + 1, y2pix(y_loop), x2pix(x_max) - 1, y2pix(y_loop))
            y_loop = nextHigherYmgrid(y_loop, False)
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Linear Y minor lines sit every yt / yMint from grid_min. For ymin 0.3, ymax 2, yt 1 and
    ''' yMint 5, grid_min is 0 and lines fall at 0.4, 0.6 … 1.8: 0.2 is below the range and 2 is
    ''' excluded by the strict bound.
    ''' </summary>
    Private Sub PaintMinorGridLines_y_lin()
        Dim i As Integer
        Dim bPen As Pen
        Dim y_loop_sub As Double
        Dim grid_min As Double = Floor(Min(ymin, ymax) / yt) * yt
        bPen = New Pen(hgcol)
        bPen.Width = MinorGridLineWidth

        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        i = 1
        ' Strict comparisons here and below skip lines on the limits, where the frame is drawn.
        ' Every yMint-th minor line coincides with a major tick.
        Do While grid_min + i * yt / yMint < Max(ymax, ymin)
            y_loop_sub = grid_min + i * yt / yMint
            If y_loop_sub > Min(ymin, ymax) Then
                g.DrawLine(bPen, x2pix(x_min) + 1, y2pix(y_loop_sub), x2pix(x_max) - 1, y2pix(y_loop_sub))
            End If
            i = i + 1
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws minor lines at a fixed pixel pitch digiheight instead of at data values.
    ''' </summary>
    Private Sub PaintMinorGridLines_y_fixed()
        Dim bPen As Pen = New Pen(hgcol)
        bPen.Width = MinorGridLineWidth

        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        ' Without this exit a zero or negative digiheight would leave ypix unchanged or falling,
        ' and the loops below would never end.
        If digiheight <= 0 Then
            Exit Sub
        End If

        ' Rows start digitopmargin pixels below the top margin mtop and stop before yn - mbottom -
        ' 1. For mtop + digitopmargin = 30, digiheight 20 and yn - mbottom = 200, lines fall at
        ' 30, 50 … 190.
        Dim ypix As Integer = mtop + digitopmargin
        Do While ypix < yn - mbottom - 1
            g.DrawLine(bPen, x2pix(x_min) + 1, ypix, x2pix(x_max) - 1, ypix)
            ypix = ypix + digiheight
        Loop

        ' A second set of lines is shifted by the fraction digifrac of the pitch. For digiheight = 20 and digifrac
        ' = 0.5 the offset is 10 pixels.
        Dim offset As Integer = CInt(digiheight * digifrac)
        ypix = mtop + digitopmargin + offset
        Do While ypix < yn - mbottom - 3
            g.DrawLine(bPen, x2pix(x_min) + 1, ypix, x2pix(x_max) - 1, ypix)
            ypix = ypix + digiheight
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Vertical counterpart of PaintMinorGridLines_y_lin: lines every xt / xMint strictly inside
    ''' the X limits, running from one pixel off y2pix(ymin) to one pixel off y2pix(ymax).
    ''' </summary>
    Private Sub PaintMinorGridLines_x_lin()
        Dim i As Integer
        Dim bPen As Pen
        Dim x_loop_sub As Double
        Dim grid_min As Double = Floor(Min(x_min, x_max) / xt) * xt
        bPen = New Pen(hgcol)
        bPen.Width = MinorGridLineWidth

        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        i = 1
        Do While grid_min + i * xt / xMint < Max(x_max, x_min)
            x_loop_sub = grid_min + i * xt / xMint
            If x_loop_sub > Min(x_min, x_max) Then
                g.DrawLine(bPen, x2pix(x_loop_sub), y2pix(ymin) - 1, x2pix(x_loop_sub), y2pix(ymax) + 1)
            End If
            i = i + 1
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Log X minor lines are walked with nextHigherXmgrid from the first minor value above x_min,
    ''' and the 0.999999 factor keeps a line that lies on x_max.
    ''' </summary>
    Private Sub PaintMinorGridLines_x_log()
        Dim bPen As Pen
        Dim x_loop As Double = x_min
        x_loop = nextHigherXmgrid(x_loop, False)
        bPen = New Pen(hgcol)
        bPen.Width = MinorGridLineWidth

        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Do While x_loop * 0.999999 <= x_max
            g.DrawLine(bPen, x2pix(x_loop), y2pix(ymin) - 1, x2pix(x_loop), y2pix(ymax) + 1)
            x_loop = nextHigherXmgrid(x_loop, False)
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Walks the major values grid_start + i * yt and tries a label at each. It draws a full-width
    ''' line when M is set and otherwise a 2-pixel tick at the left edge. A label that would overlap
    ''' the last drawn one is skipped, tracked through prevBottom and prevTop.
    ''' </summary>
    Private Sub PaintGridLines_y_lin()
        Dim i As Integer
        Dim bPen As Pen
        Dim prevBottom, prevTop, labelBottom As Integer
        Dim labelCount As Integer = 0
        bPen = New Pen(vgcol)
        bPen.Width = MajorGridLineWidth
        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Dim labelTop As Integer
        Dim units As String = unitPrefix(amyd) & us
        Dim y_loop As Double
        ' Gives the first major value at or above yRangeMin, within 1e-6 of a step. With yRangeMin
        ' 0.3 and yt 0.5, the walk starts at Floor(0.6 - 1) * 0.5 = -0.5 and returns 0.5.
        Dim grid_start As Double = nextHigherYgrid(yRangeMin, True)
        i = 0
        prevBottom = 0
        ' With these start values the first label passes the overlap test as long as its top row
        ' is greater than 0, since labelTop > prevBottom then holds.
        prevTop = YpixCount - 1

        Do
            y_loop = grid_start + i * yt
            If valueIsInRange(Yrange, y_loop) Then
                If M Then
                    g.DrawLine(bPen, x2pix(x_min), y2pix(y_loop), x2pix(x_max), y2pix(y_loop))
                Else
                    g.DrawLine(bPen, x2pix(x_min), y2pix(y_loop), x2pix(x_min) + 2, y2pix(y_loop))
                End If
                If PaintYLabel(y_loop, units, prevBottom, prevTop, labelBottom, labelTop) Then
                    labelCount = labelCount + 1
                    prevBottom = labelBottom
                    prevTop = labelTop
                End If
            End If
            ' Ends one step past the range. This relies on yt > 0.
            If y_loop > yRangeMax + yt Then
                Exit Do
            End If
            i = i + 1
        Loop

        ' With fewer than two labels, extra labels are tried at the first minor grid value at or
        ' above yRangeMin and the last one at or below yRangeMax. prevBottom and prevTop are not
        ' updated between these two calls, so each is checked only against the last label from the
        ' loop.
        If labelCount < 2 Then
            y_loop = nextHigherYmgrid(yRangeMin, True)
            PaintYLabel(y_loop, units, prevBottom, prevTop, labelBottom, labelTop)
            y_loop = nextLowerYmgrid(yRangeMax, True)
            PaintYLabel(y_loop, units, prevBottom, prevTop, labelBottom, labelTop)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the label was drawn. labelTop and labelBottom are set on every call,
    ''' but the caller keeps them only on True. A label is drawn only if its span lies inside rows
    ''' 0..YpixCount-1 and wholly above or below the previous span. For GridFontSz 8 and a previous
    ''' label over rows 102..110, a tick at row 100 spans 96..104 and is skipped, while one at row
    ''' 90 spans 86..94 and is drawn.
    ''' </summary>
    Private Function PaintYLabel(ByVal y_value As Double, ByVal units As String, ByVal prevBottom As Integer, ByVal prevTop As Integer, ByRef labelBottom As Integer, ByRef labelTop As Integer) As Boolean
        Dim decimals As Integer = 6
        Dim ylabel_temp As String = Round(y_value / amyd, decimals).ToString
        If UnitsAtAxis Then
            ylabel_temp = ylabel_temp & units
        End If

        ' CInt rounds half to even, so a GridFontSz of 9 gives 4 rows above and below the tick.
        Dim y_text As Integer = y2pix(y_value)
        ' The label height is taken as the font size GridFontSz, centred on the tick.
        labelTop = y_text - CInt(GridFontSz / 2)
        labelBottom = y_text + CInt(GridFontSz / 2)

        Dim cBrush As SolidBrush
        Dim font_plot As Font
        Dim dStringFormat As StringFormat
        If labelTop >= 0 And labelBottom < YpixCount And (labelTop > prevBottom Or labelBottom < prevTop) Then
            dStringFormat = New StringFormat
            font_plot = New Font("Arial", GridFontSz, FontStyle.Regular)
            cBrush = New SolidBrush(fcol)
            dStringFormat.Alignment = StringAlignment.Far
            dStringFormat.LineAlignment = StringAlignment.Center
            ' Right-aligned at MarginLeft - 2, so every label ends two pixels left of that margin,
            ' centred vertically on its tick.
            g.DrawString(ylabel_temp, font_plot, cBrush, MarginLeft - 2, y_text, dStringFormat)
            font_plot.Dispose()
            cBrush.Dispose()
            dStringFormat.Dispose()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Draws major lines only when M is set, at the same rows as the shifted second set in
    ''' PaintMinorGridLines_y_fixed. They start at offset digiheight * digifrac past mtop +
    ''' digitopmargin and repeat every digiheight pixels. The early exits keep the loop from running
    ''' with a pitch that does not advance.
    ''' </summary>
    Private Sub PaintGridLines_y_fixed()
        If Not M Then
            Exit Sub
        End If
        If digiheight <= 0 Then
            Exit Sub
        End If

        Dim bPen As Pen = New Pen(vgcol)
        bPen.Width = MajorGridLineWidth
        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Dim ypix As Integer
        Dim offset As Integer = CInt(digiheight * digifrac)
        ypix = mtop + digitopmargin + offset
        Do While ypix < yn - mbottom - 3
            g.DrawLine(bPen, x2pix(x_min) + 1, ypix, x2pix(x_max) - 1, ypix)
            ypix = ypix + digiheight
        Loop
        bPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws log Y major lines from the first grid value at or above ymin through ymax: a
    ''' full-width line when M is set, otherwise a 2-pixel tick. Each line gets a ygrid2string label
    ''' right-aligned at MarginLeft - 2.
    ''' </summary>
    Private Sub PaintGridLines_y_log()
        Dim ylabel_temp As String
        Dim cBrush As SolidBrush
        Dim font_plot As Font = New Font("Arial", GridFontSz, FontStyle.Regular)
        Dim bPen As Pen
        Dim StringFormat_mod As StringFormat = New StringFormat
        StringFormat_mod.Alignment = StringAlignment.Far
        StringFormat_mod.LineAlignment = StringAlignment.Center

        Dim units As String
        ' Log Y labels are drawn at every major line with no overlap check. Only us is appended,
        ' with no scale prefix.
        Dim y_loop As Double = ymin * 0.999999
        y_loop = nextHigherYgrid(y_loop, False)
        bPen = New Pen(vgcol)
        bPen.Width = MajorGridLineWidth
        cBrush = New SolidBrush(fcol)
        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        units = us
        ' The loop advances only because nextHigherYgrid with allowEqual False returns a strictly
        ' larger value.
        Do While y_loop <= ymax
            If M Then
                Dim x_left As Integer = x2pix(x_min)
                g.DrawLine(bPen, x2pix(x_min), y2pix(y_loop), x2pix(x_max), y2pix(y_loop))
            Else
                g.DrawLine(bPen, x2pix(x_min), y2pix(y_loop), x2pix(x_min) + 2, y2pix(y_loop))
            End If

            ylabel_temp = ygrid2string(y_loop, 0)
            If UnitsAtAxis Then
                ylabel_temp = ylabel_temp & units
            End If
            g.DrawString(ylabel_temp, font_plot, cBrush, MarginLeft - 2, y2pix(y_loop), StringFormat_mod)
            y_loop = nextHigherYgrid(y_loop, False)
        Loop
        bPen.Dispose()
        cBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Log X counterpart of PaintGridLines_y_log: a line or a 2-pixel stub and a centred label at
    ''' every major grid value in the range, with no overlap check.
    ''' </summary>
    Private Sub PaintGridLines_x_log()
        Dim xlabel_temp As String
        Dim cBrush As SolidBrush
        Dim font_plot As Font = New Font("Arial", GridFontSz, FontStyle.Regular)
        Dim bPen As Pen
        Dim StringFormat_mod As StringFormat = New StringFormat
        StringFormat_mod.Alignment = StringAlignment.Center
        StringFormat_mod.LineAlignment = StringAlignment.Near

        ' The limits here are xRangeMin and xRangeMax, whereas the minor painters use x_min and
        ' x_max. Labels are placed as in PaintXLabel: centred one pixel right of the tick and two
        ' pixels below yn - mbottom.
        Dim x_loop As Double = xRangeMin * 0.999999
        x_loop = nextHigherXgrid(x_loop, False)
        bPen = New Pen(vgcol)
        bPen.Width = MajorGridLineWidth
        cBrush = New SolidBrush(fcol)
        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Do While x_loop <= xRangeMax
            If M1 Then
                g.DrawLine(bPen, x2pix(x_loop), y2pix(ymin), x2pix(x_loop), y2pix(ymax))
            Else
                g.DrawLine(bPen, x2pix(x_loop), y2pix(ymin), x2pix(x_loop), y2pix(ymin) - 2)
            End If
            xlabel_temp = xgrid2string(x_loop, 0)
            If UnitsAtAxis Then
                xlabel_temp = xlabel_temp & hus
            End If
            g.DrawString(xlabel_temp, font_plot, cBrush, x2pix(x_loop) + 1, yn - mbottom + 2, StringFormat_mod)
            x_loop = nextHigherXgrid(x_loop, False)
        Loop
        bPen.Dispose()
        cBrush.Dispose()
    End Sub

    ''' <summary>
    ''' On a linear axis the result is empty; the linear painters build their labels from amyd
    ''' instead.
    ''' </summary>
    Friend Function ygrid2string(ByVal ygrid As Double, ByVal digits As Integer) As String
        Dim ylabel As String
        If LogY Then
            If _enablePrefix Then
                Dim mantissa As Double
                Dim power As Double = nextLowerPower1000(ygrid)
                mantissa = ygrid / power
                ' Mantissa rounded to 3 decimals, followed by unitPrefix of its power of ten.
                ylabel = Round(ygrid / power, 3).ToString & unitPrefix(power)
            Else
                ' Without prefixes, digits picks the number of mantissa decimals in scientific
                ' form, with 3 for any value above 2 or below 0. For 1200, 0 digits give "1e+3"
                ' and 1 digit gives "1.2e+3"; ToUpper then turns the e into E.
                Select Case digits
                    Case 0
                        ylabel = ygrid.ToString("0e+0")
                    Case 1
                        ylabel = ygrid.ToString("0.0e+0")
                    Case 2
                        ylabel = ygrid.ToString("0.00e+0")
                    Case Else
                        ylabel = ygrid.ToString("0.000e+0")
                End Select
                ylabel = ylabel.ToUpper
            End If
        Else
            ylabel = ""
        End If
        Return ylabel
    End Function

    ''' <summary>
    ''' Log mode needs a positive y0 and yt &gt; 1, or the multiplying loop never passes y0.
    ''' Linear mode starts one step below yRangeMin, so any y0 below that returns the start.
    ''' </summary>
    Private Function nextHigherYgrid(ByVal y0 As Double, ByVal allowEqual As Boolean) As Double
        Dim ymg As Double
        If LogY Then
            ' Log mode multiplies by yt, starting from nextLowerPower(y0, yt). Unlike the linear
            ' branch, it accepts y0 itself only on exact equality.
            ymg = nextLowerPower(y0, yt)
            Do While True
                If ymg > y0 Or (allowEqual And ymg = y0) Then
                    Exit Do
                End If
                ymg = ymg * yt
            Loop
        Else
            ymg = Floor(yRangeMin / yt - 1) * yt
            Do While True
                ' Linear equality allows a 1e-6 * yt shortfall. With yt 0.5, an input of 1.0000001
                ' returns 1.0 when allowEqual is True and 1.5 when it is False.
                If ymg > y0 Or (allowEqual And ymg + 0.000001 * yt >= y0) Then
                    Exit Do
                End If
                ymg = ymg + yt
            Loop
        End If
        Return ymg
    End Function

    ''' <summary>
    ''' Steps down until a value falls below y0, or reaches it within tolerance when allowEqual is
    ''' set. Log mode divides by yt from nextHigherPower(y0, yt) with a relative 1e-6 tolerance.
    ''' Linear mode steps down from Ceiling(yRangeMin / yt + 1) * yt, so for any y0 above that start
    ''' the start itself comes back.
    ''' </summary>
    Private Function nextLowerYgrid(ByVal y0 As Double, ByVal allowEqual As Boolean) As Double
        Dim ymg As Double
        If LogY Then
            ymg = nextHigherPower(y0, yt)
            Do While True
                If ymg < y0 Or (allowEqual And ymg * 0.999999 <= y0) Then
                    Exit Do
                End If
                ymg = ymg / yt
            Loop
            Return ymg
        End If

        ymg = Ceiling(yRangeMin / yt + 1) * yt
        Do While True
            If ymg < y0 Or (allowEqual And ymg - 0.000001 * yt <= y0) Then
                Exit Do
            End If
            ymg = ymg - yt
        Loop
        Return ymg
    End Function

    ''' <summary>
    ''' X counterpart of nextLowerYgrid; the linear start comes from the smaller of x_min and x_max
    ''' rather than from a range field.
    ''' </summary>
    Private Function nextLowerXgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        Dim xmg As Double
        If LogX Then
            xmg = nextHigherPower(x0, xt)
            Do While True
                If xmg < x0 Or (allowEqual And xmg * 0.999999 <= x0) Then
                    Exit Do
                End If
                xmg = xmg / xt
            Loop
        Else
            xmg = Ceiling(Min(x_min, x_max) / xt + 1) * xt
            Do While True
                If xmg < x0 Or (allowEqual And xmg - 0.000001 * xt <= x0) Then
                    Exit Do
                End If
                xmg = xmg - xt
            Loop
        End If
        Return xmg
    End Function

    ''' <summary>
    ''' Finds the minor grid value at or below y0 by starting at the major value at or above it and
    ''' stepping down. On a linear axis the step is yt / yMint. On a log axis with yt 10, the step
    ''' is the major value below y0, which gives the multiples of a decade: if the majors around 350
    ''' are 100 and 1000, the walk goes 1000, 900 … 300 and returns 300. Any other log step divides
    ''' by 10.
    ''' </summary>
    Private Function nextLowerYmgrid(ByVal y0 As Double, ByVal allowEqual As Boolean) As Double
        Dim ymg As Double = nextHigherYgrid(y0, True)
        Dim ymgOut As Double = ymg
        Dim dy As Double
        If LogY Then
            If yt = 10 Then
                dy = nextLowerYgrid(y0, False)
            Else
                dy = 10
            End If
            Do While True
                If ymgOut < y0 Or (allowEqual And ymgOut * 0.999999 <= y0) Then
                    Exit Do
                End If
                If yt = 10 Then
                    ymgOut = ymgOut - dy
                Else
                    ymgOut = ymgOut / dy
                End If
            Loop
        Else
            dy = yt / yMint
            Do While True
                If ymgOut < y0 Or (allowEqual And ymgOut - 0.000001 * dy <= y0) Then
                    Exit Do
                End If
                ymgOut = ymgOut - dy
            Loop
        End If
        Return ymgOut
    End Function

    ''' <summary>
    ''' Maps "right" to the screen direction. When Xrange.max is not above Xrange.min, the next grid
    ''' to the right is the next lower value.
    ''' </summary>
    Friend Function nextRightXmgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        If Xrange.max > Xrange.min Then
            Return nextHigherXmgrid(x0, allowEqual)
        End If
        Return nextLowerXmgrid(x0, allowEqual)
    End Function

    ''' <summary>
    ''' Makes the same choice as nextRightXmgrid, reversed.
    ''' </summary>
    Friend Function nextLeftXmgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        If Xrange.max > Xrange.min Then
            Return nextLowerXmgrid(x0, allowEqual)
        End If
        Return nextHigherXmgrid(x0, allowEqual)
    End Function

    ''' <summary>
    ''' X counterpart of nextLowerYmgrid. Unlike the Y version, it clamps its result into
    ''' xRangeMin..xRangeMax on log and linear axes alike.
    ''' </summary>
    Friend Function nextLowerXmgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        Dim xmg As Double = nextHigherXgrid(x0, True)
        Dim xmgOut As Double = xmg
        Dim dx As Double
        If LogX Then
            If xt = 10 Then
                dx = nextLowerXgrid(x0, False)
            Else
                dx = 10
            End If
            Do While True
                If xmgOut < x0 Or (allowEqual And xmgOut * 0.999999 <= x0) Then
                    Exit Do
                End If
                If xt = 10 Then
                    xmgOut = xmgOut - dx
                Else
                    xmgOut = xmgOut / dx
                End If
            Loop
        Else
            dx = xt / xMint
            Do While True
                If xmgOut < x0 Or (allowEqual And xmgOut - 0.000001 * dx <= x0) Then
                    Exit Do
                End If
                xmgOut = xmgOut - dx
            Loop
        End If
        xmgOut = Min(xRangeMax, xmgOut)
        xmgOut = Max(xRangeMin, xmgOut)
        Return xmgOut
    End Function

    ''' <summary>
    ''' Finds the minor grid value above y0 by starting at the major value at or below it and
    ''' stepping up. With yt 10 the step is that major value itself, so from 100 the walk goes 100,
    ''' 200, 300, 400, and y0 350 gives 400; other log steps multiply by 10. Linear steps are yt /
    ''' yMint, though equality is judged within 1e-6 * yt, and only the linear result is clamped
    ''' into yRangeMin..yRangeMax.
    ''' </summary>
    Private Function nextHigherYmgrid(ByVal y0 As Double, ByVal allowEqual As Boolean) As Double
        Dim ymg As Double, ymgOut As Double
        If LogY Then
            ymg = nextLowerYgrid(y0, True)
            ymgOut = ymg
            Do While True
                If ymgOut > y0 Or (allowEqual And ymgOut * 1.000001 >= y0) Then
                    Exit Do
                End If
                If yt = 10 Then
                    ymgOut = ymgOut + ymg
                Else
                    ymgOut = ymgOut * 10
                End If
            Loop
        Else
            ymg = nextLowerYgrid(y0, True)
            ymgOut = ymg
            Do While True
                If ymgOut > y0 Or (allowEqual And ymgOut + 0.000001 * yt >= y0) Then
                    Exit Do
                End If
                ymgOut = ymgOut + yt / yMint
            Loop

            ymgOut = Min(yRangeMax, ymgOut)
            ymgOut = Max(yRangeMin, ymgOut)
        End If
        Return ymgOut
    End Function

    ''' <summary>
    ''' X counterpart of nextHigherYmgrid, with the same log stepping and the same clamp on the
    ''' linear result only.
    ''' </summary>
    Friend Function nextHigherXmgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        Dim xmg As Double = nextLowerXgrid(x0, True)
        Dim xmgOut As Double
        If LogX Then
            xmgOut = xmg
            Do While True
                If xmgOut > x0 Or (allowEqual And xmgOut * 1.000001 >= x0) Then
                    Exit Do
                End If
                If xt = 10 Then
                    xmgOut = xmgOut + xmg
                Else
                    xmgOut = xmgOut * 10
                End If
            Loop
        Else
            xmgOut = xmg
            Do While True
                If xmgOut > x0 Or (allowEqual And xmgOut + 0.000001 * xt >= x0) Then
                    Exit Do
                End If
                xmgOut = xmgOut + xt / xMint
            Loop

            xmgOut = Min(xRangeMax, xmgOut)
            xmgOut = Max(xRangeMin, xmgOut)
        End If
        Return xmgOut
    End Function

    ''' <summary>
    ''' Hit test for XminBox that widens the box by 2 pixels on every side, bounds included. A box
    ''' at X 10 with Width 20 accepts xpix 8 through 32.
    ''' </summary>
    Public Function InsideXminBox(ByVal xpix As Integer, ByVal ypix As Integer) As Boolean
        If xpix < XminBox.X - 2 Or xpix > XminBox.X + XminBox.Width + 2 Or ypix < XminBox.Y - 2 Or ypix > XminBox.Y + XminBox.Height + 2 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' X counterpart of ygrid2string, giving an empty string unless LogX is set.
    ''' </summary>
    Friend Function xgrid2string(ByVal xgrid As Double, ByVal digits As Integer) As String
        Dim xlabel As String
        If LogX Then
            If _enablePrefix Then
                Dim mantissa As Double
                Dim power As Double = nextLowerPower1000(xgrid)
                mantissa = xgrid / power
                xlabel = Round(xgrid / power, 3).ToString & unitPrefix(power)
            Else
                Select Case digits
                    Case 0
                        xlabel = xgrid.ToString("0e+0")
                    Case 1
                        xlabel = xgrid.ToString("0.0e+0")
                    Case 2
                        xlabel = xgrid.ToString("0.00e+0")
                    Case Else
                        xlabel = xgrid.ToString("0.000e+0")
                End Select
                xlabel = xlabel.ToUpper
            End If
        Else
            xlabel = ""
        End If
        Return xlabel
    End Function

    ''' <summary>
    ''' Unlike nextHigherYgrid, the log branch here accepts a power up to a relative 1e-6 below x0
    ''' when allowEqual is set. The linear start comes from the smaller of x_min and x_max.
    ''' </summary>
    Private Function nextHigherXgrid(ByVal x0 As Double, ByVal allowEqual As Boolean) As Double
        Dim xmg As Double
        If LogX Then
            xmg = nextLowerPower(x0, xt)
            Do While True
                If xmg > x0 Or (allowEqual And xmg * 1.000001 >= x0) Then
                    Exit Do
                End If
                xmg = xmg * xt
            Loop
        Else
            xmg = Floor(Min(x_min, x_max) / xt - 1) * xt
            Do While True
                If xmg > x0 Or (allowEqual And xmg + 0.000001 * xt >= x0) Then
                    Exit Do
                End If
                xmg = xmg + xt
            Loop
        End If
        Return xmg
    End Function

    ''' <summary>
    ''' Horizontal counterpart of PaintGridLines_y_lin. Each major value gets a full-height line
    ''' when M1 is set, otherwise a 2-pixel tick up from the bottom edge, plus a label unless it
    ''' would overlap the last one drawn.
    ''' </summary>
    Private Sub PaintGridLines_x_lin()
        Dim i As Integer
        Dim bPen As Pen
        Dim prevLeft, prevRight As Integer
        Dim labelCount As Integer = 0
        bPen = New Pen(vgcol)
        bPen.Width = MajorGridLineWidth
        If GridDashed Then
            bPen.DashPattern = digidashpattern
        End If

        Dim labelLeft, labelRight As Integer
        Dim units As String = unitPrefix(amxd) & hus
        Dim x_loop As Double
        Dim grid_start As Double = nextHigherXgrid(xRangeMin, True)
        i = 0
        ' With these start values the first label passes as long as its left edge is past pixel 0.
        prevLeft = XpixCount - 1
        prevRight = 0

        Do
            x_loop = grid_start + i * xt
            If valueIsInRange(Xrange, x_loop) Then
                If M1 Then
                    g.DrawLine(bPen, x2pix(x_loop), y2pix(ymin), x2pix(x_loop), y2pix(ymax))
                Else
                    g.DrawLine(bPen, x2pix(x_loop), y2pix(ymin), x2pix(x_loop), y2pix(ymin) - 2)
                End If
                If PaintXLabel(x_loop, units, prevLeft, prevRight, labelLeft, labelRight) Then
                    labelCount = labelCount + 1
                    prevLeft = labelLeft
                    prevRight = labelRight
                End If
            End If
            If x_loop > xRangeMax + xt Then
                Exit Do
            End If
            i = i + 1
        Loop

        ' Same fallback as on the Y axis, using the minor grid values next to xRangeMin and
        ' xRangeMax.
        If labelCount < 2 Then
            x_loop = nextHigherXmgrid(xRangeMin, True)
            PaintXLabel(x_loop, units, prevLeft, prevRight, labelLeft, labelRight)
            x_loop = nextLowerXmgrid(xRangeMax, True)
            PaintXLabel(x_loop, units, prevLeft, prevRight, labelLeft, labelRight)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the label was drawn; labelLeft and labelRight are set on every call,
    ''' but the caller keeps them only on True. The label must lie within 0..XpixCount-1 and wholly
    ''' left or right of the previous span. After a label over 100..140, one centred at 150 with
    ''' half width 15 covers 135..165 and is skipped, while one at 160 covers 145..175 and is drawn.
    ''' </summary>
    Private Function PaintXLabel(ByVal x_value As Double, ByVal units As String, ByVal prevLeft As Integer, ByVal prevRight As Integer, ByRef labelLeft As Integer, ByRef labelRight As Integer) As Boolean
        Dim decimals As Integer = 6
        Dim xlabel_temp As String
        Dim font_plot As Font = New Font("Arial", GridFontSz, FontStyle.Regular)
        xlabel_temp = Round(x_value / amxd, decimals).ToString
        If UnitsAtAxis Then
            xlabel_temp = xlabel_temp & units
        End If

        ' The label is centred one pixel right of the tick and drawn just below the plot bottom at
        ' yn - mbottom.
        Dim x_text As Integer = x2pix(x_value) + 1
        Dim halfWidth As Integer = CInt(g.MeasureString(xlabel_temp, font_plot).Width / 2)
        labelLeft = x_text - halfWidth
        labelRight = x_text + halfWidth

        Dim dStringFormat As StringFormat
        Dim cBrush As SolidBrush
        If labelLeft >= 0 And labelRight < XpixCount And (labelLeft > prevRight Or labelRight < prevLeft) Then
            cBrush = New SolidBrush(fcol)
            dStringFormat = New StringFormat
            dStringFormat.Alignment = StringAlignment.Center
            dStringFormat.LineAlignment = StringAlignment.Near
            g.DrawString(xlabel_temp, font_plot, cBrush, x_text, yn - mbottom + 2, dStringFormat)
            font_plot.Dispose()
            cBrush.Dispose()
            dStringFormat.Dispose()
            Return True
        End If
        font_plot.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Both schemes assign all six colours, so switching never leaves a stale one. vgcol colours
    ''' major lines, hgcol minor lines and fcol label text.
    ''' </summary>
    Private Sub SetColors()
        ' In both schemes the major colour vgcol contrasts more with the background than the minor
        ' colour hgcol: 180 against 100 on black, and Gray against LightGray on white.
        If InvertBackground Then
            bcol = System.Drawing.Color.Black
            acol = System.Drawing.Color.FromArgb(60, 60, 60)
            vgcol = System.Drawing.Color.FromArgb(180, 180, 180)
            hgcol = System.Drawing.Color.FromArgb(100, 100, 100)
            fcol = System.Drawing.Color.White
            lcol = System.Drawing.Color.FromArgb(65, 45, 20)
        Else
            bcol = System.Drawing.Color.White
            acol = System.Drawing.Color.FromArgb(240, 240, 240)
            vgcol = System.Drawing.Color.Gray
            hgcol = System.Drawing.Color.LightGray
            fcol = System.Drawing.Color.Black
            lcol = System.Drawing.Color.LightYellow
        End If
    End Sub

End Class
