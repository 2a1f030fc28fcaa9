Imports main

Public Class XYplotTests

    Private Shared Function MakeCurve(ByVal n As Integer, ByVal x0 As Double, ByVal x1 As Double, ByVal f As Func(Of Double, Double), _
                                      Optional ByVal color As Integer = 0) As curve
        M.initColors()
        Dim c As New curve With {.title = "c" & color, .samples = n, .linewidth = 2, .linecolorno = color, .connect = connectstyles.linear}
        ReDim c.data(n - 1)
        For i As Integer = 0 To n - 1
            c.data(i).x = x0 + (x1 - x0) * i / (n - 1)
            c.data(i).y = f(c.data(i).x)
        Next
        c.CalcDataProperties()
        Return c
    End Function

    ' The same steps as Main.RedrawXYandCursorsOfTab.
    Private Shared Function Render(ByVal xy As XYplot, Optional ByVal w As Integer = 400, Optional ByVal h As Integer = 300) As Bitmap
        Dim bmp As New Bitmap(w, h)
        xy.Graphics = Graphics.FromImage(bmp)
        xy.XpixCount = w
        xy.YpixCount = h
        xy.DrawGraph(xy.AutoXaxisScale, xy.AutoYaxisScale, True, True)
        Return bmp
    End Function

    ' Pixels close to colour c inside the rectangle.
    Private Shared Function CountColour(ByVal bmp As Bitmap, ByVal c As Color, ByVal r As Rectangle) As Integer
        Dim n As Integer = 0
        For x As Integer = Math.Max(r.Left, 0) To Math.Min(r.Right, bmp.Width - 1)
            For y As Integer = Math.Max(r.Top, 0) To Math.Min(r.Bottom, bmp.Height - 1)
                Dim p As Color = bmp.GetPixel(x, y)
                If Math.Abs(CInt(p.R) - c.R) + Math.Abs(CInt(p.G) - c.G) + Math.Abs(CInt(p.B) - c.B) < 60 Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function CurveColour(ByVal c As curve) As Color
        Return M.ColorFromNo(c.linecolorno).color
    End Function

    Private Shared Function PlotArea(ByVal xy As XYplot) As Rectangle
        Return Rectangle.FromLTRB(xy.MarginLeft + 1, xy.MarginTop + 1, xy.XpixCount - xy.MarginRight - 2, xy.YpixCount - xy.MarginBottom - 2)
    End Function

    ' Checks the curve colour near each of the given x values on y = f(x).
    Private Shared Sub AssertCurveAt(ByVal xy As XYplot, ByVal bmp As Bitmap, ByVal c As curve, ByVal ParamArray xs As Double())
        For Each x As Double In xs
            Dim y As Double = c.YofX(x)
            Dim near As New Rectangle(xy.x2pix(x) - 2, xy.y2pix(y) - 2, 4, 4)
            Assert.True(CountColour(bmp, CurveColour(c), near) > 0, "no curve colour at x=" & x)
        Next
    End Sub

    <Fact>
    Public Sub RedrawOfTabShowsCurveAxesAndLegend()
        Reset()
        Dim window As Child = M.AddWindow(False)
        M.addGraph(window)
        Dim tab As xyPlotTab = M.ActiveTab(window)
        Dim c As curve = MakeCurve(51, 0, 10, Function(x) x * x)
        tab.xyGraph.AddCurve(c)
        M.RedrawXYandCursorsOfTab(tab, True, True, False, True, False)
        Dim xy As XYplot = tab.xyGraph
        Dim bmp As New Bitmap(M.XYplotPictureboxOfTab(tab).Image)
        Assert.Equal(New Double() {0, 10}, New Double() {xy.Xrange.min, xy.Xrange.max})
        AssertCurveAt(xy, bmp, c, 1, 3, 5, 7, 9)
        ' The legend line (position 1, top left inside the plot) is drawn in the curve colour.
        If xy.EnableLegend And xy.LegendPosition = 1 Then Assert.True(CountColour(bmp, CurveColour(c), New Rectangle(xy.MarginLeft, xy.MarginTop, 60, 30)) > 10)
        ' Frame colour (FontColor) is no longer empty after the draw.
        Assert.NotEqual(Color.Empty, xy.FontColor)
    End Sub

    <Fact>
    Public Sub EveryConnectStyleAndMarkerPaintsInCurveColour()
        For style As Integer = 0 To 7
            Dim xy As New XYplot With {.EnableLegend = False}
            Dim c As curve = MakeCurve(11, 0, 10, Function(x) Math.Sin(x / 2) + 1.5, style)
            c.connect = CType(style, connectstyles)
            c.marksize = If(style = 0, 3, 0)
            c.marktype = CType(12, marktypes)
            xy.AddCurve(c)
            Dim bmp As Bitmap = Render(xy)
            Assert.True(CountColour(bmp, CurveColour(c), PlotArea(xy)) > 40, "style " & style)
            ' Every style passes through the samples (for histograms: the bar tops).
            AssertCurveAt(xy, bmp, c, 2, 4, 6)
        Next
        ' Markers at grid frequency: RoundToTick must step, or this draw never ends.
        Dim xy2 As New XYplot With {.EnableLegend = False}
        Dim c2 As curve = MakeCurve(101, 0, 10, Function(x) 1, 3)
        c2.connect = connectstyles.none : c2.marksize = 3 : c2.marktype = CType(12, marktypes) : c2.markfreq = markfrequencies.grid
        xy2.AddCurve(c2)
        Assert.True(CountColour(Render(xy2), CurveColour(c2), PlotArea(xy2)) > 40)
    End Sub

    <Fact>
    Public Sub LogAxesGetGridLabelsAndAtLeastOneDecade()
        Dim xy As New XYplot With {.EnableLegend = False, .ShowMinorGrid = False}
        Dim c As curve = MakeCurve(40, 1, 100000, Function(x) 1 / x)
        xy.AddCurve(c)
        xy.LogX = True
        Dim bmp As Bitmap = Render(xy)
        Assert.Equal(1.0, xy.Xrange.min, 6)
        Assert.Equal(100000.0, xy.Xrange.max, 3)
        ' A major vertical grid line at each decade, labelled "1k" below the axis.
        Dim gx As Integer = xy.x2pix(1000.0)
        Assert.True(CountColour(bmp, Color.Gray, New Rectangle(gx, xy.MarginTop + 5, 0, 40)) > 30)
        Assert.Equal("1k", xy.xgrid2string(1000, 0))
        Assert.Equal("100", xy.xgrid2string(100, 0))
        ' Data from 2 to 5 on log axes is widened to a decade around its geometric centre.
        Dim xy2 As New XYplot
        xy2.AddCurve(MakeCurve(10, 2, 5, Function(x) x * x))
        xy2.LogX = True
        xy2.LogY = True
        Render(xy2)
        Assert.Equal(1.0, xy2.Xrange.min, 6)
        Assert.Equal(10.0, xy2.Xrange.max, 6)
        Assert.Equal(10.0, Math.Sqrt(xy2.Yrange.min * xy2.Yrange.max), 6)
        Assert.Equal(10.0, xy2.Yrange.max / xy2.Yrange.min, 6)
        ' Switching log on keeps the range positive.
        Dim xy3 As New XYplot With {.Xrange = New range(-5, 10)}
        xy3.LogX = True
        Assert.Equal(1.0E-100, xy3.Xrange.min)
    End Sub

    <Fact>
    Public Sub AreaMemoryStepsBackAndForwardAndDropsOldest()
        Dim xy As New XYplot
        xy.Xrange = New range(0, 10) : xy.Yrange = New range(0, 1) : xy.StoreArea()
        Assert.Equal(0, xy.AvailablePrevious())
        xy.Xrange = New range(2, 4) : xy.StoreArea()
        xy.Xrange = New range(3, 4) : xy.StoreArea()
        xy.StoreArea()
        Assert.Equal(2, xy.AvailablePrevious())
        xy.LastArea() : xy.LastArea()
        Assert.Equal(10.0, xy.Xrange.max)
        Assert.Equal(2, xy.AvailableNext())
        xy.NextArea()
        Assert.Equal(2.0, xy.Xrange.min)
        ' Storing after stepping back discards the forward entries.
        xy.Xrange = New range(5, 6) : xy.StoreArea()
        Assert.Equal(0, xy.AvailableNext())
        ' 101 slots: the oldest entries are dropped.
        For i As Integer = 1 To 150
            xy.Xrange = New range(i, i + 1) : xy.StoreArea()
        Next
        Assert.Equal(100, xy.AvailablePrevious())
        For i As Integer = 1 To 100 : xy.LastArea() : Next
        Assert.Equal(50.0, xy.Xrange.min)
        xy.ResetAreaMem()
        Assert.Equal(0, xy.AvailablePrevious() + xy.AvailableNext())
    End Sub

    <Fact>
    Public Sub AxisFactorIsPowerOf1000WithPrefix()
        Dim xy As New XYplot With {.EnablePrefix = True}
        xy.AxisScaleX = 0.001
        Assert.Equal("m", xy.Xsuffix)
        xy.AxisScaleX = 2500
        Assert.Equal(1000.0, xy.AxisScaleX)
        Assert.Equal("k", xy.Xsuffix)
        xy.AxisScaleY = 0.0000005
        Assert.Equal(0.000000001, xy.AxisScaleY, 15)
        Assert.Equal("n", xy.Ysuffix)
        ' Zero or negative factors fall back to 1.
        xy.AxisScaleY = -5
        Assert.Equal(1.0, xy.AxisScaleY)
        Assert.Equal("", xy.Ysuffix)
        Assert.Equal("4.7k", xy.double2eng(4700))
        ' Log Y labels: mantissa with the prefix of the power of 1000 below the value.
        xy.LogY = True
        Assert.Equal("10k", xy.ygrid2string(10000, 0))
        Assert.Equal("100", xy.ygrid2string(100, 0))
        xy.EnablePrefix = False
        Assert.Equal("1E+4", xy.ygrid2string(10000, 0))
    End Sub

    <Fact>
    Public Sub PixelConversionFollowsMarginsAndAxisDirection()
        Dim xy As New XYplot With {.EnableLegend = False, .AutoXaxisScale = False, .AutoYaxisScale = False}
        xy.AddCurve(MakeCurve(5, 0, 10, Function(x) x))
        xy.Xrange = New range(0, 10) : xy.Yrange = New range(-1, 1)
        Render(xy)
        Assert.Equal(xy.MarginLeft, xy.x2pix(xy.Xrange.min))
        Assert.Equal(xy.XpixCount - 1 - xy.MarginRight, xy.x2pix(xy.Xrange.max))
        Assert.Equal(xy.MarginTop, xy.y2pix(xy.Yrange.max))
        Assert.Equal(xy.YpixCount - 1 - xy.MarginBottom, xy.y2pix(xy.Yrange.min))
        Assert.Equal(5.0, xy.Pix2xFloat(xy.x2pixFloat(5.0)), 9)
        Assert.Equal(0.25, xy.Pix2yFloat(xy.y2pixFloat(0.25)), 9)
        ' Log X interpolates exponents: the middle pixel of 1..100 is 10.
        xy.Xrange = New range(1, 100) : xy.LogX = True
        Assert.Equal(10.0, xy.Pix2xFloat((xy.x2pixFloat(1.0) + xy.x2pixFloat(100.0)) / 2), 6)
        ' A reversed axis maps its min to the right edge.
        xy.LogX = False : xy.Xrange = New range(10, 0)
        Assert.Equal(xy.MarginLeft, xy.x2pix(10.0))
    End Sub

    <Fact>
    Public Sub RangeRules()
        Dim xy As New XYplot
        xy.Xrange = New range(0, 10)
        ' A span within 1e-7 of the values is rejected and the old range kept.
        xy.Xrange = New range(1, 1.00000001)
        Assert.Equal(10.0, xy.Xrange.max)
        xy.Xspan = 4
        Assert.Equal(New Double() {3, 7}, New Double() {xy.Xrange.min, xy.Xrange.max})
        xy.Xcenter = 8
        Assert.Equal(New Double() {6, 10}, New Double() {xy.Xrange.min, xy.Xrange.max})
        ' Digital graphs: Y is pinned to 0..1 and a negative span is taken as positive.
        xy.gType = graphtype.digital
        xy.Yrange = New range(5, 50)
        Assert.Equal(1.0, xy.Yrange.max)
        xy.Xspan = -2
        Assert.Equal(New Double() {7, 9}, New Double() {xy.Xrange.min, xy.Xrange.max})
        ' Autoscale of a single value widens it by 0.1 %.
        Dim xy2 As New XYplot
        xy2.AddCurve(MakeCurve(3, 200, 200, Function(x) 5))
        xy2.AutoscaleCurves(True, True)
        Assert.Equal(199.8, xy2.Xrange.min, 9)
        Assert.Equal(5.005, xy2.Yrange.max, 9)
    End Sub

    <Fact>
    Public Sub LegendNotesAndDigitalLanes()
        ' Legend to the right of the plot: the margin grows and holds the curve's line.
        Dim xy As New XYplot With {.LegendPosition = 11}
        Dim c As curve = MakeCurve(21, 0, 10, Function(x) Math.Cos(x), 2)
        c.title = "a rather long legend title"
        xy.AddCurve(c)
        Dim bmp As Bitmap = Render(xy)
        Assert.True(xy.MarginRight > 100)
        Assert.True(CountColour(bmp, CurveColour(c), New Rectangle(xy.XpixCount - xy.MarginRight + 4, xy.MarginTop, 40, 30)) > 10)
        xy.EnableLegend = False
        bmp = Render(xy)
        Assert.True(xy.MarginRight < 40)
        ' A note in data coordinates sits on its data point.
        Dim n As New Note With {.usecoordinates = True, .xco = 2.5, .yco = 0.5, .visible = True, .text = "n"}
        xy.AddNote(n)
        xy.CalcNotePixel(n)
        Assert.Equal(xy.x2pixFloat(2.5), n.xpix, 6)
        Assert.Equal(xy.y2pixFloat(0.5), n.ypix, 6)
        ' Digital: each visible curve gets a lane and is drawn on its high and low rows.
        Dim d As New XYplot
        d.gType = graphtype.digital
        Dim d1 As curve = MakeCurve(20, 0, 19, Function(x) CInt(x) Mod 2, 0)
        Dim d2 As curve = MakeCurve(20, 0, 19, Function(x) CInt(x / 3) Mod 2, 1)
        d.AddCurve(d1) : d.AddCurve(d2)
        bmp = Render(d)
        Assert.Equal(2, d2.digiYindex)
        Assert.True(d2.digiYhighPix > d1.digiYlowPix)
        For Each cu As curve In {d1, d2}
            Assert.True(CountColour(bmp, CurveColour(cu), New Rectangle(d.MarginLeft + 1, cu.digiYhighPix - 1, 200, 2)) > 20)
            Assert.True(CountColour(bmp, CurveColour(cu), New Rectangle(d.MarginLeft + 1, cu.digiYlowPix - 1, 200, 2)) > 20)
        Next
    End Sub

End Class
