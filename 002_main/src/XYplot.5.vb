' Draws curves into the shared Graphics G in three styles (steps, stems down to y = 0, and bars),
' renders marker symbols into small bitmaps and places them, and works out plot margins, grid-line
' limits and grid-aligned axis ranges. Every drawing routine turns data into pixels with
' x2pix/y2pix and clamps to the visible window taken from x_min/x_max and ymin/ymax, using Min/Max
' so reversed axes also work. DefineHP sets the margins mbottom and mtop, which AdaptGridcount
' then reads to fill _maxGridCountX/_maxGridCountY. The auto-extension routines pass those counts
' to niceIncrement/niceLogIncrement and write the widened ranges back into x_min/x_max or
' ymin/ymax, along with xt/yt and amxd/amyd.
Partial Public Class XYplot

    ''' <summary>
    ''' Draws each pair of neighbouring samples as a step: a horizontal line at the first point's y
    ''' out to the second point's x, then a vertical line to the second point's y. A point counts as
    ''' inside only when both its coordinates are in range. Segments with one or both points outside
    ''' are cut back to the window edge, or dropped, depending on CVE.clip.
    ''' </summary>
    Private Sub CurveSpline(ByVal CVE As curve, ByVal HLC As Boolean)
        Dim N As Integer
        Dim TP1 As Point
        Dim TP2 As Point
        Dim DP1 As Pen
        Dim X As Double
        Dim Y As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim L1 As Double
        Dim R1 As Double
        Dim Lx As Boolean
        Dim Rx As Boolean
        Dim L2 As Double
        Dim R2 As Double
        Dim Lxx2 As Boolean
        Dim Rxx2 As Boolean


        ' Min/Max give lower/upper bounds even when x_min > x_max or ymin > ymax (a reversed
        ' axis), so valueIsInRange and the edge clamps below work for either direction.
        L1 = Math.Min(x_min, x_max)
        R1 = Math.Max(x_min, x_max)
        L2 = Math.Min(ymin, ymax)
        R2 = Math.Max(ymin, ymax)

        ' A highlighted curve gets the highlight colour and a width that comes from CurveWidth,
        ' not the raw linewidth.
        If HLC Then
            DP1 = New Pen(HighlightColor(Main.ColorFromNo(CVE.linecolorno).color))
            DP1.Width = CurveWidth(CVE.linewidth)
        Else
            DP1 = New Pen(Main.ColorFromNo(CVE.linecolorno).color)
            DP1.Width = CVE.linewidth
        End If

        DP1.StartCap = Drawing2D.LineCap.Round
        DP1.EndCap = Drawing2D.LineCap.Round

        ' The loop stops at samples - 2 because each step reads sample N + 1. With fewer than two
        ' samples it does nothing.
        For N = 0 To CVE.samples - 2
            X = CVE.data(N).x
            Y = CVE.data(N).y
            Lx = valueIsInRange(X, L1, R1)
            Rx = valueIsInRange(Y, L2, R2)
            TP1.X = x2pix(X)
            TP1.Y = y2pix(Y)
            X2 = CVE.data(N + 1).x
            Y2 = CVE.data(N + 1).y


            ' Direction filters: a segment whose x goes backwards, forwards or stays the same is
            ' skipped unless the curve's matching trace flag allows it.
            If Not CVE.backtrace And X2 < X Then Continue For
            If Not CVE.forwardtrace And X2 > X Then Continue For
            If Not CVE.verticaltrace And X2 = X Then Continue For
            ' On a log axis a non-positive value has no pixel position, so a segment with such an
            ' end is skipped entirely.
            If LogX And (X <= 0 Or X2 <= 0) Then Continue For
            If LogY And (Y <= 0 Or Y2 <= 0) Then Continue For

            Lxx2 = valueIsInRange(X2, L1, R1)
            Rxx2 = valueIsInRange(Y2, L2, R2)
            ' Both ends inside: the full step is drawn unclipped.
            If Lx And Rx And Lxx2 And Rxx2 Then
                TP2.X = x2pix(X2)
                TP2.Y = y2pix(Y2)
                G.DrawLine(DP1, TP1.X, TP1.Y, TP2.X, TP1.Y)
                G.DrawLine(DP1, TP2.X, TP1.Y, TP2.X, TP2.Y)
            ElseIf Lxx2 And Rxx2 Then 'Not Lx or Not Rx
                ' Only the second point is inside. ClipWithOneMissing suppresses such partial
                ' segments.
                If Not CVE.clip = clipstyles.ClipWithOneMissing Then
                    TP2.X = x2pix(X2)
                    TP2.Y = y2pix(Y2)
                    ' The first y is in range but its x is outside, so the horizontal leg starts
                    ' at the nearer x edge (R1 if X > R1, else L1).
                    If Rx Then
                        TP1.X = IIf(X > R1, x2pix(R1), x2pix(L1))
                        TP1.Y = y2pix(Y)
                        G.DrawLine(DP1, TP1.X, TP1.Y, TP2.X, TP1.Y)
                        G.DrawLine(DP1, TP2.X, TP1.Y, TP2.X, TP2.Y)
                    Else 'Not Rx
                        ' The first y is outside, so the horizontal leg is not visible. Only the
                        ' vertical leg at X2 is drawn, from the nearer y edge to Y2.
                        TP1.X = x2pix(X2)
                        TP1.Y = IIf(Y > R2, y2pix(R2), y2pix(L2))
                        G.DrawLine(DP1, TP1, TP2)
                    End If
                End If
            ElseIf Lx And Rx Then 'Not Lxx2 or Not Rxx2
                If Not CVE.clip = clipstyles.ClipWithOneMissing Then
                    ' Only the first point is inside. If X2 is in range but Y2 is not, the step is
                    ' drawn with its vertical leg cut at the nearer y edge.
                    If Lxx2 Then
                        TP2.X = x2pix(X2)
                        TP2.Y = IIf(Y2 > R2, y2pix(R2), y2pix(L2))
                        G.DrawLine(DP1, TP1.X, TP1.Y, TP2.X, TP1.Y)
                        G.DrawLine(DP1, TP2.X, TP1.Y, TP2.X, TP2.Y)
                    Else 'Not Lxx2
                        ' X2 is outside, so only the horizontal leg at Y is drawn, from the first
                        ' point to the nearer x edge.
                        TP2.X = IIf(X2 > R1, x2pix(R1), x2pix(L1))
                        TP2.Y = y2pix(Y)
                        G.DrawLine(DP1, TP1, TP2)
                    End If
                End If
            Else
                ' Neither point is fully inside. Both clip styles suppress this case, so the
                ' crossings below are drawn only for other clip values.
                If CVE.clip = clipstyles.ClipWithOneMissing Or CVE.clip = clipstyles.ClipWithTwoMissing Then Continue For
                ' discontinuities where neither point lies fully within the range
                If Lxx2 Then
                    ' X2 in x-range, Y in y-range, so X must be outside: both legs are cut, with X
                    ' clamped to an x edge and Y2 to a y edge.
                    If Rx Then
                        TP1.Y = y2pix(Y)
                        TP1.X = IIf(X > R1, x2pix(R1), x2pix(L1))
                        TP2.X = x2pix(X2)
                        TP2.Y = IIf(Y2 > R2, y2pix(R2), y2pix(L2))
                        G.DrawLine(DP1, TP1.X, TP1.Y, TP2.X, TP1.Y)
                        G.DrawLine(DP1, TP2.X, TP1.Y, TP2.X, TP2.Y)
                    ElseIf Y < L2 Xor Y2 < L2 Then
                        ' Y and Y2 are both outside and the Xor holds only when they lie on
                        ' opposite sides. With L2 = 0, R2 = 10, Y = -5, Y2 = 20 the vertical leg
                        ' at X2 spans the whole visible height.
                        TP1.X = x2pix(X2)
                        TP1.Y = y2pix(L2)
                        TP2.X = TP1.X
                        TP2.Y = y2pix(R2)
                        G.DrawLine(DP1, TP1, TP2)
                    End If
                ElseIf Rx And (X < L1 Xor X2 < L1) Then
                    ' Y is in range while X and X2 are both outside the x range. The Xor holds
                    ' only when they lie on opposite sides, so the horizontal leg at Y crosses the
                    ' whole visible width.
                    TP1.X = x2pix(L1)
                    TP1.Y = y2pix(Y)
                    TP2.X = x2pix(R1)
                    TP2.Y = TP1.Y
                    G.DrawLine(DP1, TP1, TP2)
                End If
            End If

        Next
        ' The pen is created per call, so it is released here after the last segment.
        DP1.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a vertical stem from each visible sample to the zero line. Samples whose x is outside
    ''' the range are skipped, and each stem is cut to the visible y range.
    ''' </summary>
    Private Sub CurveNormLine(ByVal CVE As curve, ByVal HLC As Boolean)
        Dim N As Integer
        Dim TP1 As Point
        Dim TP2 As Point
        Dim DP1 As Pen
        Dim X As Double
        Dim Y As Double
        Dim L1 As Double
        Dim R1 As Double
        Dim Lx As Boolean
        Dim Rx As Boolean
        Dim Cliptop As Double
        Dim Clipbottom As Double
        Dim Lxx2 As Boolean


        ' Exits before any pen is created for an invisible curve or one without samples.
        If Not CVE.visible Or CVE.samples < 1 Then Exit Sub

        L1 = Math.Min(x_min, x_max)
        R1 = Math.Max(x_min, x_max)
        Cliptop = Math.Min(ymin, ymax)
        Clipbottom = Math.Max(ymin, ymax)

        If HLC Then
            DP1 = New Pen(HighlightColor(Main.ColorFromNo(CVE.linecolorno).color))
            DP1.Width = CurveWidth(CVE.linewidth)
        Else
            DP1 = New Pen(Main.ColorFromNo(CVE.linecolorno).color)
            DP1.Width = CVE.linewidth
        End If

        ' Flat caps keep a stem from running past its clamped end points by half the pen width.
        DP1.StartCap = Drawing2D.LineCap.Flat
        DP1.EndCap = Drawing2D.LineCap.Flat
        For N = 0 To CVE.samples - 1
            X = CVE.data(N).x
            Y = CVE.data(N).y
            Lx = valueIsInRange(X, L1, R1)
            Rx = valueIsInRange(Y, Cliptop, Clipbottom)
            TP1.X = x2pix(X)
            TP1.Y = y2pix(Y)

            ' The pixel positions are computed before these checks, but they are only used after a
            ' non-positive value on a log axis has already been skipped.
            If LogX And X <= 0 Then Continue For
            If LogY And Y <= 0 Then Continue For
            ' Does not depend on N. It only tells whether y = 0 lies inside the visible y range.
            Lxx2 = valueIsInRange(0, Cliptop, Clipbottom) ' zero line within the y range

            If Lx Then
                ' The point is visible, so the stem runs from it toward y = 0. The Max/Min pair
                ' clamps the zero-line pixel between the pixels of the two y bounds, so the stem
                ' stops at the nearer edge when zero is off-screen.
                If Rx Then
                    TP2.X = TP1.X
                    TP2.Y = y2pix(0)
                    TP2.Y = Math.Max(TP2.Y, y2pix(Clipbottom))
                    TP2.Y = Math.Min(TP2.Y, y2pix(Cliptop))
                    G.DrawLine(DP1, TP1, TP2)
                ElseIf Lxx2 Then
                    TP2.X = TP1.X
                    TP1.Y = Math.Max(TP1.Y, y2pix(Clipbottom))
                    TP1.Y = Math.Min(TP1.Y, y2pix(Cliptop))
                    TP2.Y = y2pix(0)
                    G.DrawLine(DP1, TP1, TP2)
                ElseIf Y < Cliptop Xor 0 < Cliptop Then
                    TP2.X = TP1.X
                    TP1.Y = y2pix(Cliptop)
                    TP2.Y = y2pix(Clipbottom)
                    G.DrawLine(DP1, TP1, TP2)
                End If

            End If


        Next
    End Sub

    ''' <summary>
    ''' Draws each sample as a bar from y = 0 to its y value. The bar's width is barwidthratio times
    ''' the gap to the neighbouring x values, and its edges, top and base are each clamped to the
    ''' visible window.
    ''' </summary>
    Private Sub CurveImpulses(ByVal CVE As curve, ByVal barwidthratio As Double, ByVal HLC As Boolean)
        Dim N As Integer
        Dim TP1 As Point
        Dim TP2 As Point
        Dim TP3 As Point
        Dim TP4 As Point
        Dim DP1 As Pen
        Dim DB1 As SolidBrush
        Dim L1 As Double
        Dim R1 As Double
        Dim Lx As Boolean
        Dim Rx As Boolean
        Dim Ly As Boolean
        Dim Cliptop As Double
        Dim Clipbottom As Double
        Dim LX1 As Double
        Dim RY As Double
        Dim SMT As Drawing2D.SmoothingMode
        Dim Result1 As Boolean = True
        Dim LX01 As Double
        Dim LX02 As Double
        Dim Rx0 As Boolean

        If Not CVE.visible Or CVE.samples < 1 Then Exit Sub
        ' Needs at least two samples because a bar's width comes from the spacing to a neighbour.
        If CVE.samples < 2 Then Exit Sub
        L1 = Math.Min(x_min, x_max)
        R1 = Math.Max(x_min, x_max)
        Cliptop = Math.Min(ymin, ymax)
        Clipbottom = Math.Max(ymin, ymax)
        ' The current smoothing mode is saved and replaced with None so bar edges land on whole
        ' pixels. It is restored after the loop.
        SMT = G.SmoothingMode
        G.SmoothingMode = Drawing2D.SmoothingMode.None
        If HLC Then
            DP1 = New Pen(HighlightColor(Main.ColorFromNo(CVE.linecolorno).color))
            DP1.Width = CurveWidth(CVE.linewidth)
        Else
            DP1 = New Pen(Main.ColorFromNo(CVE.linecolorno).color)
            DP1.Width = CVE.linewidth
        End If
        ' The fill brush takes the pen's colour, so a highlighted curve also fills in the
        ' highlight colour.
        DB1 = New SolidBrush(DP1.Color)
        DP1.StartCap = Drawing2D.LineCap.Round
        DP1.EndCap = Drawing2D.LineCap.Round

        For N = 0 To CVE.samples - 1
            LX1 = CVE.data(N).x
            RY = CVE.data(N).y
            Ly = valueIsInRange(RY, Cliptop, Clipbottom)
            Rx0 = valueIsInRange(0, Cliptop, Clipbottom)

            If LogX And LX1 <= 0 Then Continue For
            If LogY And RY <= 0 Then Continue For

            ' Each half-width uses the gap on its own side. The first and last samples have only
            ' one neighbour and use that gap for both sides. With ratio 0.4 and x = 1, 2, 4, the
            ' middle bar runs from 2 - 0.4 = 1.6 to 2 + 0.8 = 2.8.
            If N = 0 Then 'Edges LX01, LX02 of the bar scaled by the distance to the neighbouring x values
                LX01 = LX1 - barwidthratio * (CVE.data(N + 1).x - LX1)
                LX02 = LX1 + barwidthratio * (CVE.data(N + 1).x - LX1)
            ElseIf N = CVE.samples - 1 Then
                LX01 = LX1 - barwidthratio * (LX1 - CVE.data(N - 1).x)
                LX02 = LX1 + barwidthratio * (LX1 - CVE.data(N - 1).x)
            Else
                LX01 = LX1 - barwidthratio * (LX1 - CVE.data(N - 1).x)
                LX02 = LX1 + barwidthratio * (CVE.data(N + 1).x - LX1)
            End If

            Lx = valueIsInRange(LX01, L1, R1)
            Rx = valueIsInRange(LX02, L1, R1)

            ' Each bar edge that falls outside the x range is moved to R1 if it lies beyond R1,
            ' else to L1. A bar entirely off one side therefore has zero width.
            If Lx Then
                TP1.X = x2pix(LX01)
            ElseIf LX01 > R1 Then
                TP1.X = x2pix(R1)
            Else
                TP1.X = x2pix(L1)
            End If
            TP2.X = TP1.X

            If Rx Then
                TP3.X = x2pix(LX02)
            ElseIf LX02 > R1 Then
                TP3.X = x2pix(R1)
            Else
                TP3.X = x2pix(L1)
            End If
            TP4.X = TP3.X

            ' The top follows the sample's y, clamped to Clipbottom if above it and to Cliptop if
            ' below. The base at zero is clamped the same way below.
            If Ly Then
                TP1.Y = y2pix(RY)
            ElseIf RY > Clipbottom Then
                TP1.Y = y2pix(Clipbottom)
            Else
                TP1.Y = y2pix(Cliptop)
            End If
            TP3.Y = TP1.Y

            If Rx0 Then
                TP2.Y = y2pix(0.0)
            ElseIf 0.0 > Clipbottom Then
                TP2.Y = y2pix(Clipbottom)
            Else
                TP2.Y = y2pix(Cliptop)
            End If
            TP4.Y = TP2.Y

            If Result1 Then
                ' Min and Abs turn the four corners into a rectangle with non-negative width and
                ' height, whichever side of the base the value lies on and whichever direction the
                ' axes run.
                G.FillRectangle(DB1, New Rectangle(Math.Min(TP1.X, TP3.X), Math.Min(TP1.Y, TP2.Y), Math.Abs(TP3.X - TP1.X), Math.Abs(TP1.Y - TP2.Y)))
            Else
                If Lx Then G.DrawLine(DP1, TP1, TP2)
                If Rx Then G.DrawLine(DP1, TP3, TP4)

                If Ly Then G.DrawLine(DP1, TP1, TP3)
            End If
        Next
        G.SmoothingMode = SMT
        DP1.Dispose()
        DB1.Dispose()
    End Sub

    ''' <summary>
    ''' Places the marker bitmap centred on TP. The vertical offset also uses Width, which matches
    ''' the square bitmaps markerBmp creates.
    ''' </summary>
    Private Sub DrawMarkerBmp(ByRef TP As Point, ByRef Grbmp As Bitmap)
        G.DrawImage(Grbmp, Integer.Parse(TP.X - Math.Round(Grbmp.Width / 2)), TP.Y - Integer.Parse(Math.Round(Grbmp.Width / 2)))
    End Sub

    ''' <summary>
    ''' Creates a square bitmap with side pen width + 4 * marksize and draws the marker shape around
    ''' its centre. With width 1 and marksize 3 the side is 13 and the centre is CInt(6.5) = 6,
    ''' because CInt rounds halves to even. The passed pen's caps are set to Flat and stay that way
    ''' after the call.
    ''' </summary>
    Private Function markerBmp(ByVal marktype As Integer, ByVal marksize As Integer, ByVal drawpen As Pen, ByVal Transparent As Boolean) As Bitmap
        Dim gra As System.Drawing.Graphics
        Dim seitenlaenge As Integer = CInt(drawpen.Width + 4 * marksize)
        Dim markerbitmap As Bitmap
        Dim zx As Integer
        Dim zy As Integer

        zx = CInt(seitenlaenge / 2)

        zy = zx
        markerbitmap = New Bitmap(seitenlaenge, seitenlaenge)
        gra = Drawing.Graphics.FromImage(markerbitmap)
        Dim backBrush As New SolidBrush(BackColor)
        Dim penBrush As New SolidBrush(drawpen.Color)
        ' Anti-aliasing follows the same smooth-curves option as the plot itself.
        If Options.ckbSmoothCurves.Checked Then
            gra.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            gra.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Else
            gra.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            gra.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        End If
        drawpen.StartCap = Drawing2D.LineCap.Flat
        drawpen.EndCap = Drawing2D.LineCap.Flat
        Select Case marktype
            Case 0
                ' Type 0 sets a single pixel at the centre. An unknown type returns the blank
                ' bitmap.
                markerbitmap.SetPixel(zx, zy, drawpen.Color)
            Case 1 'X
                gra.DrawLine(drawpen, zx - marksize, zy - marksize, zx + marksize, zy + marksize)
                gra.DrawLine(drawpen, zx + marksize, zy - marksize, zx - marksize, zy + marksize)
            Case 2 '+
                gra.DrawLine(drawpen, zx - marksize - 1, zy, zx + marksize + 1, zy)
                gra.DrawLine(drawpen, zx, zy - marksize - 1, zx, zy + marksize + 1)
            Case 3 'Square
                ' Without Transparent, the outlined shapes are first filled with BackColor so the
                ' curve underneath is hidden inside the marker.
                If Not Transparent Then gra.FillRectangle(backBrush, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
                gra.DrawRectangle(drawpen, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
            Case 4 'Circle
                If Not Transparent Then gra.FillEllipse(backBrush, zx - marksize, zy - marksize, 2 * marksize, 2 * marksize)
                gra.DrawEllipse(drawpen, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
            Case 5 'diamond
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - marksize, zy), New Point(zx, zy - marksize), New Point(zx + marksize, zy), New Point(zx, zy + marksize)}
                If Not Transparent Then gra.FillPolygon(backBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 6 'x+
                gra.DrawLine(drawpen, zx - marksize, zy - marksize, zx + marksize, zy + marksize)
                gra.DrawLine(drawpen, zx + marksize, zy - marksize, zx - marksize, zy + marksize)
                gra.DrawLine(drawpen, zx - marksize - 1, zy, zx + marksize + 1, zy)
                gra.DrawLine(drawpen, zx, zy - marksize - 1, zx, zy + marksize + 1)
            Case 7 'triangle down
                ' Triangles reach 2 * marksize from the centre, so marksize is first scaled by
                ' 0.75 to keep them inside the bitmap. For marksize 4 the scaled size is 3, the
                ' tip lies 6 pixels out, and half the side is 8.5.
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - 2 * marksize, zy + marksize), New Point(zx + 2 * marksize, zy + marksize), New Point(zx, zy - 2 * marksize)}
                If Not Transparent Then gra.FillPolygon(backBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 8 'triangle left
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - marksize, zy + 2 * marksize), New Point(zx - marksize, zy - 2 * marksize), New Point(zx + 2 * marksize, zy)}
                If Not Transparent Then gra.FillPolygon(backBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 9 'triangle up
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - 2 * marksize, zy - marksize), New Point(zx + 2 * marksize, zy - marksize), New Point(zx, zy + 2 * marksize)}
                If Not Transparent Then gra.FillPolygon(backBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 10 'triangle right
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx + marksize, zy + 2 * marksize), New Point(zx + marksize, zy - 2 * marksize), New Point(zx - 2 * marksize, zy)}
                If Not Transparent Then gra.FillPolygon(backBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 11 'SquareColor
                ' Types 11 to 17 fill with the pen's own colour instead of the background. The
                ' filled triangles (14 to 17) get no outline.
                gra.FillRectangle(penBrush, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
                gra.DrawRectangle(drawpen, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
            Case 12 'CircleColor
                gra.FillEllipse(penBrush, zx - marksize, zy - marksize, 2 * marksize, 2 * marksize)
                gra.DrawEllipse(drawpen, zx - marksize, zy - marksize, marksize * 2, marksize * 2)
            Case 13 'diamondColor
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - marksize, zy), New Point(zx, zy - marksize), New Point(zx + marksize, zy), New Point(zx, zy + marksize)}
                gra.FillPolygon(penBrush, pnt)
                gra.DrawPolygon(drawpen, pnt)
            Case 14 'triangle down Color
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - 2 * marksize, zy + marksize), New Point(zx + 2 * marksize, zy + marksize), New Point(zx, zy - 2 * marksize)}
                gra.FillPolygon(penBrush, pnt)
            Case 15 'triangle left Color
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - marksize, zy + 2 * marksize), New Point(zx - marksize, zy - 2 * marksize), New Point(zx + 2 * marksize, zy)}
                gra.FillPolygon(penBrush, pnt)
            Case 16 'triangle up Color
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx - 2 * marksize, zy - marksize), New Point(zx + 2 * marksize, zy - marksize), New Point(zx, zy + 2 * marksize)}
                gra.FillPolygon(penBrush, pnt)
            Case 17 'triangle right Color
                marksize = CInt(marksize * 0.75)
                Dim pnt As Point()
                pnt = New Point() {New Point(zx + marksize, zy + 2 * marksize), New Point(zx + marksize, zy - 2 * marksize), New Point(zx - 2 * marksize, zy)}
                gra.FillPolygon(penBrush, pnt)
        End Select
        backBrush.Dispose()
        penBrush.Dispose()
        gra.Dispose()
        Return markerbitmap
    End Function

    ' This subroutine will adapt grid count depending on max number of grid lines fitting
    ' into the plane without intersections
    Public Sub AdaptGridcount()
        ' The minimum spacing grows by half its value for each pixel of line width above 1. With
        ' spacing 20 and width 3 that gives 20 + 10 * 2 = 40 pixels.
        Dim minxgriddist As Integer = CInt(Options.nudMinGridDistX.Value)
        Dim minygriddist As Integer = CInt(Options.nudMinGridDistY.Value)
        Dim xgridpixextension As Integer = minxgriddist + CInt(minxgriddist / 2) * (Math.Max(MajorGridLineWidth, MinorGridLineWidth) - 1)
        Dim ygridpixextension As Integer = minygriddist + CInt(minygriddist / 2) * (Math.Max(MajorGridLineWidth, MinorGridLineWidth) - 1)

        ' The room per grid label is estimated from GridFontSize: 5 or 8 widths plus the unit
        ' length when units sit at the axis, else 3 widths. The count is the usable width divided
        ' by the larger of this and the spacing, plus one. With width 600, margins 60 and 20, and
        ' 40 pixels per line: floor(520 / 40) + 1 = 14.
        If UnitsAtAxis Then
            If EnablePrefix Then
                _maxGridCountX = CInt(Math.Floor((XpixCount - MarginLeft - MarginRight) / CDbl(Math.Max(xgridpixextension, (5 + Xunit.Length) * GridFontSize))) + 1) ' width for 1 digit=gridfontsize /2 + pix for sign and unit
            Else
                _maxGridCountX = CInt(Math.Floor((XpixCount - MarginLeft - MarginRight) / CDbl(Math.Max(xgridpixextension, (8 + Xunit.Length) * GridFontSize))) + 1) ' width for 1 digit=gridfontsize /2 + pix for sign and unit
            End If
        Else
            _maxGridCountX = CInt(Math.Floor((XpixCount - MarginLeft - MarginRight) / CDbl(Math.Max(xgridpixextension, 3 * GridFontSize))) + 1)
        End If
        ' At least one grid line is kept even when the plot is narrower than one spacing.
        _maxGridCountX = Math.Max(_maxGridCountX, 1)

        ' Reads mbottom and mtop, which DefineHP sets, so DefineHP has to run before this for
        ' current margins.
        _maxGridCountY = CInt(Math.Floor((YpixCount - mbottom - mtop) / Math.Max(CDbl(ygridpixextension), 1.5 * GridFontSize)) + 1)
        _maxGridCountY = Math.Max(_maxGridCountY, 1)
    End Sub

    ''' <summary>
    ''' Sets the top, bottom and right margins, and with AutoMargin also the left margin, from font
    ''' sizes, labels, headline and legend placement. AdaptGridcount and the drawing code then use
    ''' these margins.
    ''' </summary>
    Private Sub DefineHP()
        ' VB's And binds tighter than Or, so this reads: analog And Not VYlabel And (a y label, Or (a
        ' unit or prefix And units not at the axis), Or the no-labels option unchecked).
        If gType = graphtype.analog And Not VYlabel And (YLabel.Length > 0 Or (Yunit.Length > 0 Or unitPrefix(amyd).Length > 0) And Not UnitsAtAxis _
                        Or Not Options.ckbMaxGraphAreaNoLabels.Checked) Then
            ' With XYFontSz 10 this is 8 + 18 = 26 pixels.
            mtop = CInt(8 + XYFontSz * 1.8)
        Else
            mtop = CInt(XYFontSz * 0.2) + 2
        End If
        ' The top margin is at least 2 + 0.6 * GridFontSz, leaving room for half of the topmost y
        ' tick label.
        mtop = Math.Max(mtop, CInt(2 + 0.6 * GridFontSz))

        If Headline.Length > 0 Then
            ' A headline adds 1.2 font heights plus 4 pixels on top of the label room.
            mtop += CInt(HeadFontSize * 1.2) + 4
        End If

        ' With GridFontSz 10 this is 12 + 13 = 25 pixels.
        mbottom = CInt(12 + GridFontSz * 1.3)
        If XLabel.Length > 0 Or (Xunit.Length > 0 Or unitPrefix(amxd).Length > 0) And Not UnitsAtAxis _
                        Or Not Options.ckbMaxGraphAreaNoLabels.Checked Then
            mbottom += CInt(XYFontSz * 1.5)
        End If

        ' Without AutoMargin, MarginLeft keeps whatever value it already had.
        MarginRight = CInt(4 + GridFontSz * 1.3) : Dim w As Integer = 0
        If AutoMargin Then

            If gType = graphtype.analog Or Not (LegendPosition = 13 And EnableLegend) Then
                ' Both the y and the x tick-label widths are measured, with the log variants when
                ' the matching axis is logarithmic. The wider of the two sets w.
                If LogY Then w = longestIntegerYLabelLength_log() Else w = longestIntegerYLabelLength()
                If LogX Then
                    w = Math.Max(w, longestIntegerXLabelLength_log())
                Else
                    w = Math.Max(w, longestIntegerXLabelLength())
                End If
                ' Widest tick label, but at least 3.75 * GridFontSz, plus a quarter of GridFontSz.
                MarginLeft = CInt(Math.Max(w, CInt(GridFontSz * 3.75)) + GridFontSz / 4)
            Else
                ' A non-analog graph whose legend is enabled at position 13 gets no left margin.
                MarginLeft = 0
            End If

            If gType = graphtype.analog And VYlabel And (YLabel.Length > 0 Or (Yunit.Length > 0 Or unitPrefix(amyd).Length > 0) And Not UnitsAtAxis _
                                            Or Not Options.ckbMaxGraphAreaNoLabels.Checked) Then
                ' Same label condition as the mtop case, but with VYlabel the room goes to the
                ' left margin instead of the top.
                MarginLeft += 2 * XYFontSz
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a log x axis: picks the increment from the ratio x_max / x_min, resets amxd to 1, and
    ''' (unless AutogridExtension is 0) widens x_min/x_max outward to grid values. The second pass
    ''' recomputes the increment from the widened ratio and snaps again.
    ''' </summary>
    Private Sub GridAutoExtension()
        For N As Integer = 1 To 2 ' XY, double run
            Dim dXYv As Double = Math.Abs(x_max / x_min)
            xt = niceLogIncrement(dXYv, _maxGridCountX, xMint)
            amxd = 1
            Select Case AutogridExtension
                Case 0
                Case 1
                    x_min = nextLowerXmgrid(x_min, True)
                    x_max = nextHigherXmgrid(x_max, True)
                Case 2 'log
                    x_min = nextLowerXgrid(x_min, True)
                    x_max = nextHigherXgrid(x_max, True)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' For a linear x axis: picks the increment xt from the span. It optionally sets the
    ''' engineering scale amxd, then widens the range outward to whole steps. A second pass repeats
    ''' this, because the widened span can change xt.
    ''' </summary>
    Private Sub AxisAutoExtension()
        ' Determine Extension of the axes
        Dim BLXV As Double
        Dim BRXV As Double
        Dim dXv As Double
        For N As Integer = 0 To 1 ' XY, double run
            BLXV = x_min : BRXV = x_max
            dXv = Math.Abs(x_max - x_min)
            xt = niceIncrement(dXv, _maxGridCountX, xMint)
            If AutoXaxisScale Then
                If Options.ckbAutoAxisScalingAbsolute.Checked Then
                    ' With absolute scaling, the scale follows the largest absolute bound.
                    ' Otherwise it follows the grid increment. Either way it is multiplied by
                    ' AutoAxisScaleDecimalFactor.
                    amxd = stepEngineering(Math.Max(Math.Abs(x_min), Math.Abs(x_max)) * AutoAxisScaleDecimalFactor)
                Else
                    amxd = stepEngineering(xt * AutoAxisScaleDecimalFactor)
                End If
            End If
            If gridCount > 0 Then
                Dim XStep As Double
                Dim lx As Double
                Dim rx As Double
                If gridCount = 1 Then
                    ' gridCount 1 snaps to the minor step, otherwise to the major one. With
                    ' xt 10, xMint 5 and range 3.2 to 47, step 2 gives 2 to 48, and step 10 gives 0
                    ' to 50.
                    XStep = xt / xMint
                Else
                    XStep = xt
                End If
                ' The tiny relative tolerance keeps a bound that already lies on a step from being
                ' pushed one step further by rounding error. With step 10, a value of
                ' 19.99999999999 becomes 20.00000002, which floors to 20.
                lx = Math.Min(x_min, x_max)
                rx = Math.Max(x_min, x_max)
                'Startpunkt x nach unten auf Mess korrigieren
                lx = XStep * Math.Floor((lx + 0.000000001 * Math.Abs(lx)) / XStep)
                'Endpunkt x nach oben auf Mess erweitern
                rx = XStep * Math.Ceiling((rx - 0.000000001 * Math.Abs(rx)) / XStep)
                ' The snapped bounds go back in the original order, so a reversed axis stays
                ' reversed.
                If x_min < x_max Then
                    x_min = lx : x_max = rx
                Else
                    x_max = lx : x_min = rx
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does the same as the x log extension for the y axis: increment from ymax / ymin, amyd reset
    ''' to 1, and two snapping passes. Here the snapping mode comes from gridCount.
    ''' </summary>
    Private Sub yGridAutoExtension()
        For N As Integer = 1 To 2 'XY, double run
            Dim dYv As Double = Math.Abs(ymax / ymin)
            yt = niceLogIncrement(dYv, _maxGridCountY, yMint)
            amyd = 1
            Select Case gridCount
                Case 0
                Case 1
                    ymin = nextLowerYmgrid(ymin, True)
                    ymax = nextHigherYmgrid(ymax, True)
                Case 2 'log
                    ymin = nextLowerYgrid(ymin, True)
                    ymax = nextHigherYgrid(ymax, True)
            End Select
        Next
    End Sub

End Class
