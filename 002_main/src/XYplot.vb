' Holds the settings and layout state of an XY chart (axis ranges, log flags, margins, grids,
' fonts, labels, legend, curves and notes) and draws it onto the Graphics assigned to it, using
' the pixel counts set beforehand. DrawGraph may autoscale, then runs CalculateDimensions, places
' digital trace rows, sets colours, and draws the plot, curves, legend and notes in that order;
' NEW_DrawGraph repeats only the drawing steps. The range properties are linked: Xcenter, Xspan,
' Ycenter and Yspan all write through Xrange or Yrange. Those setters validate linear ranges with
' checkRange and call ReduceMinMaxX or ReduceMinMaxY on log axes. Making the chart digital turns
' off both log flags and pins Y to 0..1, and Yrange keeps it there. Decimal places, unit brackets,
' ClearType and smoothing are read from the Options form each time they are needed.
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class XYplot
   Private Const Infinity As Double = 8.988465674311579E+307
   ''' <summary>
   ''' Chart kind; the digital kind changes how the gType, Xrange, Xspan and Yrange setters treat
   ''' their values.
   ''' </summary>
   Dim gT As graphtype
   ''' <summary>
   ''' Exposed read-only through CurveList and NoteList, so callers change these lists in place;
   ''' copyMe clears and refills the target's lists.
   ''' </summary>
   Dim CV As List(Of curve)
   Dim Ntes As List(Of Note)
   ''' <summary>
   ''' Drawing surface for both draw methods; each draw overwrites its text rendering and smoothing
   ''' modes.
   ''' </summary>
   Dim g As System.Drawing.Graphics
   Dim cLog As Boolean
   Dim rLog As Boolean
   ''' <summary>
   ''' Raw X limits; x_min may exceed x_max for a reversed axis, except on a digital chart, where
   ''' Xrange swaps them.
   ''' </summary>
   Dim x_min As Double
   Dim x_max As Double
   ''' <summary>
   ''' Raw Y limits, held at 0 and 1 whenever the chart is digital.
   ''' </summary>
   Dim ymin As Double
   Dim ymax As Double
   Dim bcol As Color
   Dim acol As Color
   Dim vgcol As Color
   Dim hgcol As Color
   Dim fcol As Color
   Dim lcol As Color
   Dim lgdenable As Boolean
   ''' <summary>
   ''' Legend placement code; LegendPosition accepts only 1 to 13.
   ''' </summary>
   Dim llposition As Integer
   Dim llcolumns As Integer
   Dim xt As Double ' markers X
   Dim yt As Double ' markers Y
   Dim _maxGridCountX As Integer
   Dim _maxGridCountY As Integer
   Dim xMint As Integer
   Dim yMint As Integer
   ''' <summary>
   ''' Pixel width and height of the whole drawing; the plot area is what remains after the margins.
   ''' </summary>
   Dim xn As Integer
   Dim yn As Integer
   Dim mtop As Integer
   Dim mbottom As Integer
   ''' <summary>
   ''' Free left and right margins; the margin getters bypass them while ForceMargin is on.
   ''' </summary>
   Dim mlow As Integer
   Dim mright As Integer
   Private _ForceMargin As Boolean
   ''' <summary>
   ''' Fixed margins returned while ForceMargin is set; their setters also copy the value into mlow
   ''' and mright.
   ''' </summary>
   Dim forcedmargin1 As Integer
   Dim forcedmargin2 As Integer
   Dim AutoSideMargin As Boolean ' automargin
   Dim gridCount As Integer         ' autogridext
   Dim amxd As Double                   ' x axis per div
   Dim amyd As Double                   ' y axis per div
   Dim hs As String                     ' headline
   Dim vs As String                     ' y label
   Dim us As String                     ' y units
   Dim hrs As String                    ' x label
   Dim hus As String                    ' x units
   Dim VYlabel As Boolean
   Dim JustifyLabels As Boolean
   Dim HsFontSz As Integer
   Dim XYFontSz As Integer
   Dim GridFontSz As Integer
   Dim LegendFontSz As Integer
   Dim M As Boolean 'Show major horizontal grid
   Dim M1 As Boolean 'Show major vertical grid
   Dim m2, m3 As Boolean
   Dim dashGrid As Boolean
   Dim majlineW As Integer
   Dim minlineW As Integer
   Dim invertbck As Boolean
   Dim frameG As Boolean
   Dim areaMax As Integer
   ''' <summary>
   ''' Sized in New with upper bound areaMax, so it holds areaMax + 1 entries.
   ''' </summary>
   Dim area() As area
   Dim CurrentArea As Integer
   Dim areaCount As Integer
   Dim _enablePrefix As Boolean
   Dim fn As String
   Dim XminBx As Rectangle
   Dim ly1 As Integer
   Dim ly2 As Integer
   Dim llN As Integer
   Dim lieachcurve() As Integer
   Dim lioff As Integer
   Dim lixoff As Integer
   Dim liyoff As Integer
   Dim lineW As Integer
   ''' <summary>
   ''' Pixel height of one digital trace row and the offset of the trace within it, both set by
   ''' setDigitalRange.
   ''' </summary>
   Dim digiheight As Integer
   Dim digitopmargin As Integer
   ''' <summary>
   ''' Share of each digital row taken by the trace itself; the remainder is split above and below
   ''' it.
   ''' </summary>
   Dim digifrac As Double
   ''' <summary>
   ''' How many digital rows fit in the plot height; left unchanged when no curve is visible.
   ''' </summary>
   Dim NumberOfFitCurves As Integer
   ''' <summary>
   ''' Two-entry dash pattern whose entries are always equal; setGridPenDash rewrites it whenever a
   ''' grid line width changes.
   ''' </summary>
   Dim digidashpattern() As Single
   Dim HighlightIdx As Integer
   Dim HighlightCurveIndex As Integer
   Dim HighlightSwp As Integer
   Private _autoscaleX As Boolean
   Private _autoscaleY As Boolean
   Private _unitwrapperleft As Boolean

   ''' <summary>
   ''' Power of ten for the decimal places chosen on the Options form: "3" gives 10^3 = 1000 and "0"
   ''' gives 1. If the text does not convert to an integer, the exception is caught and 10 is
   ''' returned, the same as one decimal place.
   ''' </summary>
   Private ReadOnly Property AutoAxisScaleDecimalFactor() As Integer
      Get
         Dim Factor As Integer
         Dim Df As Integer
         Dim Decimals As Integer
         Try
            Decimals = CInt(My.Forms.Options.cmbAutoDecimalPlaces.Text)
         Catch ex As Exception
            Df = 10
            Return Df
         End Try
         Factor = CInt(10 ^ Decimals)
         Return Factor
      End Get
   End Property
   ''' <summary>
   ''' Opening bracket for units: combo indexes 1, 2 and 3 give a space followed by a parenthesis,
   ''' square bracket or brace, and any other index gives an empty string. UnitWrapperEnd reads the
   ''' same index, so the two halves always match.
   ''' </summary>
   Private ReadOnly Property UnitWrapperBegin() As String
      Get
         Select Case My.Forms.Options.cmbUnitWrapper.SelectedIndex
            Case 1
               Return " ("
            Case 2
               Return " ["
            Case 3
               Return " {"
            Case Else
               Return ""
         End Select
      End Get
   End Property
   Private ReadOnly Property UnitWrapperEnd() As String
      Get
         Select Case My.Forms.Options.cmbUnitWrapper.SelectedIndex
            Case 1
               Return ")"
            Case 2
               Return "]"
            Case 3
               Return "}"
            Case Else
               Return ""
         End Select
      End Get
   End Property

   ''' <summary>
   ''' Setting either width recomputes the dash pattern from the larger of the two widths.
   ''' </summary>
   Public Property MajorGridLineWidth As Integer
   Get
      Return majlineW
   End Get
   Set(ByVal value As Integer)
      majlineW = value
      setGridPenDash()
   End Set
  End Property

   Public Property MinorGridLineWidth As Integer
   Get
      Return minlineW
   End Get
   Set(ByVal value As Integer)
      minlineW = value
      setGridPenDash()
   End Set
  End Property

   Public Property UnitsAtAxis As Boolean
      Get
         Return _unitwrapperleft
      End Get
      Set(ByVal value As Boolean)
         _unitwrapperleft = value
      End Set
   End Property
   Public Property AutoXaxisScale As Boolean
      Get
         Return _autoscaleX
      End Get
      Set(ByVal value As Boolean)
         _autoscaleX = value
      End Set
   End Property

   Public Property AutoYaxisScale As Boolean
      Get
         Return _autoscaleY
      End Get
      Set(ByVal value As Boolean)
         _autoscaleY = value
      End Set
   End Property

   Public Property HighlightMode As Integer
      Get
         Return HighlightIdx
      End Get
      Set(ByVal value As Integer)
         HighlightIdx = value
      End Set
   End Property
   Public Property HighlightCurveIdx As Integer
      Get
         Return HighlightCurveIndex
      End Get
      Set(ByVal value As Integer)
         HighlightCurveIndex = value
      End Set
   End Property
   Public Property HighlightSweep As Integer
      Get
         Return HighlightSwp
      End Get
      Set(ByVal value As Integer)
         HighlightSwp = value
      End Set
   End Property

   Public Property ForceMargin As Boolean
      Get
         Return _ForceMargin
      End Get
      Set(ByVal value As Boolean)
         _ForceMargin = value
      End Set
   End Property
   ''' <summary>
   ''' Also writes mlow, so the forced value stays as the free left margin after ForceMargin is
   ''' turned off; MarginRightForced does the same with mright.
   ''' </summary>
   Public Property MarginLeftForced As Integer
      Get
         Return forcedmargin1
      End Get
      Set(ByVal value As Integer)
         forcedmargin1 = value
         mlow = value
      End Set
   End Property
   Public Property MarginRightForced As Integer
      Get
         Return forcedmargin2
      End Get
      Set(ByVal value As Integer)
         forcedmargin2 = value
         mright = value
      End Set
   End Property
   ''' <summary>
   ''' Holds the value from the last setDigitalRange run; it stays 0 until that has run with at
   ''' least one visible curve.
   ''' </summary>
   Public ReadOnly Property DigiNumCurvesFit As Integer
      Get
         Return NumberOfFitCurves
      End Get
   End Property

   ''' <summary>
   ''' Dash and gap length follow the wider grid line: width 1 gives 3, width 2 gives 1, width 3
   ''' gives 2, and anything else gives 1. Example: major 3 and minor 1 give a maximum of 3, so the
   ''' pattern becomes {2, 2}.
   ''' </summary>
   Private Sub setGridPenDash()
      Dim pv As Integer
   Select Case Math.Max(Me.MajorGridLineWidth, Me.MinorGridLineWidth)
      Case 1
         pv = 3
      Case 2
         pv = 1
      Case 3
         pv = 2
      Case Else
         pv = 1
   End Select
      digidashpattern(0) = pv
      digidashpattern(1) = pv
   End Sub

   ''' <summary>
   ''' Switching to digital turns both log flags off, pins Y to 0..1, and flips a reversed X through
   ''' Xspan, which keeps the same width around the centre. Example: X 10..0 gives Xspan −10, which
   ''' is reset to 10 around centre 5, giving 0..10. Other kinds only store the value.
   ''' </summary>
   Public Property gType() As graphtype
      Get
         Return gT
      End Get
      Set(ByVal Value As graphtype)
         gT = Value
         If gT = graphtype.digital Then
            LogX = False
            LogY = False
            ymin = 0.0#
            ymax = 1.0#
            If Xspan < 0 Then
               Xspan = Xspan * -1
            End If
         End If
      End Set
   End Property

   Public Property FontColor() As Color
      Get
         Return fcol
      End Get
      Set(ByVal value As Color)
         fcol = value
      End Set
   End Property
   Public Property InvertBackground() As Boolean
      Get
         Return invertbck
      End Get
      Set(ByVal value As Boolean)
         invertbck = value
      End Set
   End Property
   Public Property FrameGraph() As Boolean
      Get
         Return frameG
      End Get
      Set(ByVal value As Boolean)
         frameG = value
      End Set
   End Property

   Public Property VerticalYLabel() As Boolean
      Get
         Return VYlabel
      End Get
      Set(ByVal value As Boolean)
         VYlabel = value
      End Set
   End Property
   Public Property LabelsAtAxisEnds() As Boolean
      Get
         Return JustifyLabels
      End Get
      Set(ByVal value As Boolean)
         JustifyLabels = value
      End Set
   End Property
   Public ReadOnly Property XminBox As Rectangle
      Get
         Return XminBx
      End Get
   End Property

   ''' <summary>
   ''' Turning log on calls ReduceMinMaxX on the current X range; turning it off leaves the range as
   ''' it is.
   ''' </summary>
   Public Property LogX() As Boolean
      Get
         Return cLog
      End Get
      Set(ByVal Value As Boolean)
         cLog = Value
         If cLog Then
            ReduceMinMaxX()
         End If
      End Set
   End Property

   Public Property LogY() As Boolean
      Get
         Return rLog
      End Get
      Set(ByVal Value As Boolean)
         rLog = Value
         If rLog Then
            ReduceMinMaxY()
         End If
      End Set
   End Property
   Public Property MaxGridCountX() As Integer
      Get
         Return _maxGridCountX
      End Get
      Set(ByVal value As Integer)
         _maxGridCountX = value
      End Set
   End Property
   Public Property MaxGridCountY() As Integer
      Get
         Return _maxGridCountY
      End Get
      Set(ByVal value As Integer)
         _maxGridCountY = value
      End Set
   End Property

   Public Property BackColor() As Color
      Get
         Return bcol
      End Get
      Set(ByVal Value As Color)
         bcol = Value
      End Set
   End Property

   ''' <summary>
   ''' Values outside 1..13 are ignored and the previous position is kept; LegendColumns likewise
   ''' ignores values outside 1..99.
   ''' </summary>
   Public Property LegendPosition() As Integer
      Get
         Return llposition
      End Get
      Set(ByVal Value As Integer)
         If Value > 0 And Value < 14 Then
            llposition = Value
         End If
      End Set
   End Property
   Public Property LegendColumns() As Integer
      Get
         Return llcolumns
      End Get
      Set(ByVal Value As Integer)
         If Value > 0 And Value < 100 Then
            llcolumns = Value
         End If
      End Set
   End Property
   Public Property EnableLegend() As Boolean
      Get
         Return lgdenable
      End Get
      Set(ByVal Value As Boolean)
         lgdenable = Value
      End Set
   End Property

   Public Property Automargin() As Boolean
      Get
         Return AutoSideMargin
      End Get
      Set(ByVal Value As Boolean)
         AutoSideMargin = Value
      End Set
   End Property

   Public Property AutogridExtension() As Integer
      Get
         Return gridCount
      End Get
      Set(ByVal Value As Integer)
         gridCount = Value
      End Set
   End Property

   Public ReadOnly Property CurveList() As List(Of curve)
      Get
         Return CV
      End Get
   End Property

   Public ReadOnly Property NoteList() As List(Of Note)
      Get
         Return Ntes
      End Get
   End Property

   Public Property EnablePrefix() As Boolean
      Get
         Return _enablePrefix
      End Get
      Set(ByVal Value As Boolean)
         _enablePrefix = Value
      End Set
   End Property
   Public Property Graphics() As System.Drawing.Graphics
      Get
         Return g
      End Get
      Set(ByVal Value As System.Drawing.Graphics)
         g = Value
      End Set
   End Property

   Public Property XpixCount() As Integer
      Get
         Return xn
      End Get
      Set(ByVal Value As Integer)
         xn = Value
      End Set
   End Property

   Public Property YpixCount() As Integer
      Get
         Return yn
      End Get
      Set(ByVal Value As Integer)
         yn = Value
      End Set
   End Property

   ''' <summary>
   ''' True only when both the horizontal and vertical major grids are on; setting it writes both
   ''' flags. ShowMinorGrid works the same way for the minor grids.
   ''' </summary>
   Public Property ShowMajorGrid() As Boolean
      Get
         Return M = True And M1 = True
      End Get
      Set(ByVal Value As Boolean)
         M = Value
         M1 = Value
      End Set
   End Property

   Public Property ShowMajorHGrid() As Boolean
      Get
         Return M = True
      End Get
      Set(ByVal Value As Boolean)
         M = Value
      End Set
   End Property

   Public Property ShowMajorVGrid() As Boolean
      Get
         Return M1 = True
      End Get
      Set(ByVal Value As Boolean)
         M1 = Value
      End Set
   End Property

   Public Property ShowMinorGrid() As Boolean
      Get
         Return m2 = True And m3 = True
      End Get
      Set(ByVal Value As Boolean)
         m2 = Value
         m3 = Value
      End Set
   End Property

   Public Property ShowMinorHGrid() As Boolean
      Get
         Return m2 = True
      End Get
      Set(ByVal Value As Boolean)
         m2 = Value
      End Set
   End Property
   Public Property ShowMinorVGrid() As Boolean
      Get
         Return m3 = True
      End Get
      Set(ByVal Value As Boolean)
         m3 = Value
      End Set
   End Property

   Public Property GridDashed() As Boolean
      Get
         Return dashGrid
      End Get
      Set(ByVal Value As Boolean)
         dashGrid = Value
      End Set
   End Property
   ''' <summary>
   ''' Clamped to 6..48: 60 stores 48 and 3 stores 6. The other three font size setters clamp the
   ''' same way.
   ''' </summary>
   Public Property HeadFontSize() As Integer
      Get
         Return HsFontSz
      End Get
      Set(ByVal Value As Integer)
         HsFontSz = Math.Max(Math.Min(Value, 48), 6)
      End Set
   End Property

   Public Property LabelFontSize() As Integer
      Get
         Return XYFontSz
      End Get
      Set(ByVal Value As Integer)
         XYFontSz = Math.Max(Math.Min(Value, 48), 6)
      End Set
   End Property

   Public Property GridFontSize() As Integer
      Get
         Return GridFontSz
      End Get
      Set(ByVal Value As Integer)
         GridFontSz = Math.Max(Math.Min(Value, 48), 6)
      End Set
   End Property

   Public Property LegendFontSize() As Integer
      Get
         Return LegendFontSz
      End Get
      Set(ByVal Value As Integer)
         LegendFontSz = Math.Max(Math.Min(Value, 48), 6)
      End Set
   End Property

   ''' <summary>
   ''' Stored after passing through posExpo, so reading it back may not return the written value;
   ''' Xsuffix is derived from the stored value.
   ''' </summary>
   Public Property AxisScaleX() As Double
      Get
         Return amxd
      End Get
      Set(ByVal Value As Double)
         amxd = posExpo(Value)
      End Set
   End Property

   Public Property AxisScaleY() As Double
      Get
         Return amyd
      End Get
      Set(ByVal Value As Double)
         amyd = posExpo(Value)
      End Set
   End Property

   Public Property MYtics() As Integer
      Get
         Return yMint
      End Get
      Set(ByVal Value As Integer)
         yMint = Value
      End Set
   End Property

   Public Property MXtics() As Integer
      Get
         Return xMint
      End Get
      Set(ByVal Value As Integer)
         xMint = Value
      End Set
   End Property


   ''' <summary>
   ''' While ForceMargin is on, reads return the forced value and writes are dropped, so an
   ''' assignment made while forced is lost rather than deferred.
   ''' </summary>
   Public Property MarginRight() As Integer
      Get
         If ForceMargin Then Return forcedmargin2
         Return mright
      End Get
      Set(ByVal Value As Integer)
         If ForceMargin Then Exit Property
         mright = Value
      End Set
   End Property


   Public Property MarginLeft() As Integer
      Get
         If ForceMargin Then Return forcedmargin1
         Return mlow
      End Get
      Set(ByVal Value As Integer)
         If ForceMargin Then Exit Property
         mlow = Value
      End Set
   End Property

   Public Property MarginBottom() As Integer
      Get
         Return mbottom
      End Get
      Set(ByVal value As Integer)
         mbottom = value
      End Set
   End Property

   Public Property MarginTop() As Integer
      Get
         Return mtop
      End Get
      Set(ByVal Value As Integer)
         mtop = Value
      End Set
   End Property

   Public Property Xrange() As range
      Get
         Dim r As range
         r.min = x_min
         r.max = x_max
         Return r
      End Get
      Set(ByVal Value As range)
         ' A linear range must pass checkRange, or the whole assignment is ignored; a log range
         ' skips that check and goes through ReduceMinMaxX after being stored.
         If Not LogX Then
            If Not checkRange(Value) Then
               Exit Property
            End If
         End If
         ' Digital charts keep X ascending, so 10..2 is stored as 2..10; other chart kinds keep a
         ' reversed range as given.
         If gType = graphtype.digital And Value.min > Value.max Then
            Dim Z As Double = Value.min
            Value.min = Value.max
            Value.max = Z
         End If
         x_min = Value.min
         x_max = Value.max
         If LogX Then
            ReduceMinMaxX()
         End If
      End Set
   End Property
   ''' <summary>
   ''' Ascending bounds whatever the axis direction: a range of 10..0 gives 0 and 10.
   ''' </summary>
   Public ReadOnly Property xRangeMin() As Double
      Get
         Return Math.Min(Xrange.min, Xrange.max)
      End Get
   End Property
   Public ReadOnly Property xRangeMax() As Double
      Get
         Return Math.Max(Xrange.min, Xrange.max)
      End Get
   End Property

   Public Property Xcenter() As Double
      Get
         ' On a log axis the centre is the point halfway between the two ends in pixel space,
         ' converted back with Pix2xFloat, not the average of the two values.
         If LogX Then
            Return Pix2xFloat(0.5 * (x2pixFloat(Xrange.min) + x2pixFloat(Xrange.max)))
         Else
            Return 0.5 * (x_min + x_max)
         End If
      End Get
      Set(ByVal value As Double)
         Dim dX As Double
         Dim r As range
         ' Both ends move by the same pixel offset, so the on-screen width is kept. The linear
         ' branch moves both ends by the same amount: range 0..10 and value 2 give dX = 3 and a
         ' range of −3..7.
         If LogX Then
            Dim Off As Double = 0.5 * (x2pixFloat(Xrange.min) + x2pixFloat(Xrange.max)) - x2pixFloat(value)
            r.min = Pix2xFloat(x2pixFloat(Xrange.min) - Off)
            r.max = Pix2xFloat(x2pixFloat(Xrange.max) - Off)
            Xrange = r
         Else
            dX = 0.5 * (x_min + x_max) - value
            r.min = Xrange.min - dX
            r.max = Xrange.max - dX
            Xrange = r
         End If
      End Set
   End Property
   Public Property Xspan() As Double
      Get
         Return x_max - x_min
      End Get
      Set(ByVal value As Double)
         ' Ignored on a log axis and for zero; otherwise the span is laid around the current
         ' centre. Range 0..10 with span 4 gives 3..7, and on a non-digital chart span −4 gives
         ' the reversed 7..3.
         If LogX Then Exit Property
         If value = 0 Then
            Exit Property
         End If
         If gType = graphtype.digital And value < 0 Then
            value = -value
         End If
         Dim r As range
         r.min = Xcenter - value / 2
         r.max = Xcenter + value / 2
         Xrange = r
      End Set
   End Property


   Public Property Ycenter() As Double
      Get
         If LogY Then
            Return Pix2yFloat(0.5 * (y2pixFloat(Yrange.min) + y2pixFloat(Yrange.max)))
         Else
            Return 0.5 * (ymin + ymax)
         End If
      End Get
      Set(ByVal value As Double)
         Dim dY As Double
         Dim r As range
         If LogY Then
            Dim Off As Double = 0.5 * (y2pixFloat(Yrange.min) + y2pixFloat(Yrange.max)) - y2pixFloat(value)
            r.min = Pix2yFloat(y2pixFloat(Yrange.min) - Off)
            r.max = Pix2yFloat(y2pixFloat(Yrange.max) - Off)
            Yrange = r
         Else
            dY = 0.5 * (ymin + ymax) - value
            r.min = Yrange.min - dY
            r.max = Yrange.max - dY
            Yrange = r
         End If
      End Set
   End Property
   Public Property Yspan() As Double
      Get
         Return ymax - ymin
      End Get
      Set(ByVal value As Double)
         ' Unlike Xspan, this does not stop on a log axis; on a digital chart the Yrange setter
         ' discards the result and keeps 0..1.
         If value = 0 Then
            Exit Property
         End If
         Dim r As range
         r.min = Ycenter - value / 2
         r.max = Ycenter + value / 2
         Yrange = r
      End Set
   End Property


   Public Property Yrange() As range
      Get
         Dim r As range
         r.min = ymin
         r.max = ymax
         Return r
      End Get
      Set(ByVal Value As range)
         ' Digital charts ignore the value and keep 0..1, so Ycenter and Yspan have no effect
         ' there.
         If gType = graphtype.digital Then
            ymin = 0.0#
            ymax = 1.0#
         Else
            If Not LogY Then
               If Not checkRange(Value) Then
                  Exit Property
               End If
            End If
            ymin = Value.min
            ymax = Value.max
            If LogY Then
               ReduceMinMaxY()
            End If
         End If
      End Set
   End Property
   Public ReadOnly Property yRangeMin() As Double
      Get
         Return Math.Min(Yrange.min, Yrange.max)
      End Get
   End Property
   Public ReadOnly Property yRangeMax() As Double
      Get
         Return Math.Max(Yrange.min, Yrange.max)
      End Get
   End Property

   Public Property Xtics() As Double
      Get
         Return xt
      End Get
      Set(ByVal Value As Double)
         xt = Value
      End Set
   End Property

   Public Property Ytics() As Double
      Get
         Return yt
      End Get
      Set(ByVal Value As Double)
         yt = Value
      End Set
   End Property

   Public Property Headline() As String
      Get
         Return hs
      End Get
      Set(ByVal Value As String)
         hs = Value
      End Set
   End Property


   Public Property YLabel() As String
      Get
         Return vs
      End Get
      Set(ByVal Value As String)
         vs = Value
      End Set
   End Property
   Public Property Yunit() As String
      Get
         Return us
      End Get
      Set(ByVal Value As String)
         us = Value
      End Set
   End Property
   Public Property Xunit() As String
      Get
         Return hus
      End Get
      Set(ByVal Value As String)
         hus = Value
      End Set
   End Property

   Public Property XLabel() As String
      Get
         Return hrs
      End Get
      Set(ByVal Value As String)
         hrs = Value
      End Set
   End Property
   Public ReadOnly Property Xsuffix() As String
      Get
         Return unitPrefix(amxd)
      End Get
   End Property

   Public ReadOnly Property Ysuffix() As String
      Get
         Return unitPrefix(amyd)
      End Get
   End Property

   Public Property GraphicsFile() As String
      Get
         Return fn
      End Get
      Set(ByVal value As String)
         fn = value
      End Set
   End Property


   Public ReadOnly Property NumberVisibleCurves() As Integer
      Get
         Dim crv As curve
         Dim count As Integer
         ' Counts curves whose visible flag is set; an empty list gives 0.
         For Each crv In CV
            If crv.visible Then
               count = count + 1
            End If
         Next
         Return count
      End Get
   End Property

   Public Sub New()
      CV = New List(Of curve)()
      Ntes = New List(Of Note)()
      cLog = False
      rLog = False
      x_min = 0.0#
      x_max = 10.0#
      ymin = 0.0#
      ymax = 1.0#
      lgdenable = True
      llposition = 1
      llcolumns = 1
      xt = 1.0#
      yt = 0.01
      _maxGridCountX = 10
      _maxGridCountY = 10
      xMint = 2
      yMint = 2
      xn = 100
      yn = 100
      mtop = 20
      mbottom = 35
      mlow = 40
      mright = 30
      _ForceMargin = False
      AutoSideMargin = True
      gridCount = 0
      amxd = 1.0#
      amyd = 1.0#
      hs = "Text"
      vs = "Voltage"
      us = "V"
      hrs = "Time"
      hus = "s"
      HsFontSz = 8
      XYFontSz = 8
      GridFontSz = 8
      LegendFontSz = 8
      M = True
      M1 = True
      m2 = True
      m3 = True
      dashGrid = False
      majlineW = 1
      minlineW = 1
      areaMax = 100
      ' ReDim takes an upper bound, so this makes 101 entries, index 0 to 100.
      ReDim area(areaMax)
      _enablePrefix = True
      fn = ""
      digifrac = 0.6
      ' The initial {3, 3} matches what setGridPenDash gives for the default widths of 1.
      digidashpattern = New Single() {3.0F, 3.0F}
      HighlightIdx = 0
      _autoscaleX = True
      _autoscaleY = True
      _unitwrapperleft = False
      gT = graphtype.analog
      ' Area 0 starts as the default ranges of 0..10 by 0..1.
      area(0).X.min = x_min
      area(0).X.max = x_max
      area(0).Y.min = ymin
      area(0).Y.max = ymax
      CurrentArea = 0
      areaCount = 0
   End Sub

   ''' <summary>
   ''' gType is copied first because its digital setter clears the log flags and resets Y, which
   ''' would otherwise overwrite values copied later. The ranges are copied before LogX and LogY, so
   ''' the target's log setters run ReduceMinMaxX on the copied range. Margins pass through the target's
   ''' margin setters, which discard the values while the target has ForceMargin on.
   ''' </summary>
   Friend Sub copyMe(ByVal toXYplot As XYplot)
      toXYplot.gType = Me.gType
      toXYplot.AutogridExtension = Me.AutogridExtension
      toXYplot.Automargin = Me.Automargin
      toXYplot.AutoXaxisScale = Me.AutoXaxisScale
      toXYplot.AutoYaxisScale = Me.AutoYaxisScale
      toXYplot.AxisScaleX = Me.AxisScaleX
      toXYplot.AxisScaleY = Me.AxisScaleY
      toXYplot.BackColor = Me.BackColor
      toXYplot.EnableLegend = Me.EnableLegend
      toXYplot.EnablePrefix = Me.EnablePrefix
      toXYplot.UnitsAtAxis = Me.UnitsAtAxis
      toXYplot.HeadFontSize = Me.HeadFontSize
      toXYplot.GridFontSize = Me.GridFontSize
      toXYplot.LabelFontSize = Me.LabelFontSize
      toXYplot.LegendFontSize = Me.LegendFontSize
      toXYplot.LegendPosition = Me.LegendPosition
      toXYplot.LegendColumns = Me.LegendColumns
      toXYplot.MarginBottom = Me.MarginBottom
      toXYplot.MarginLeft = Me.MarginLeft
      toXYplot.MarginRight = Me.MarginRight
      toXYplot.MarginTop = Me.MarginTop
      toXYplot.MaxGridCountX = Me.MaxGridCountX
      toXYplot.MaxGridCountY = Me.MaxGridCountY
      toXYplot.MXtics = Me.MXtics
      toXYplot.MYtics = Me.MYtics
      toXYplot.VerticalYLabel = Me.VerticalYLabel
      toXYplot.LabelsAtAxisEnds = Me.LabelsAtAxisEnds
      toXYplot.ShowMajorHGrid = Me.ShowMajorHGrid
      toXYplot.ShowMajorVGrid = Me.ShowMajorVGrid
      toXYplot.ShowMinorHGrid = Me.ShowMinorHGrid
      toXYplot.ShowMinorVGrid = Me.ShowMinorVGrid
      ' Each of these setters reruns setGridPenDash on the target, so its dash pattern follows the
      ' copied widths.
      toXYplot.MajorGridLineWidth = Me.MajorGridLineWidth
      toXYplot.MinorGridLineWidth = Me.MinorGridLineWidth
      toXYplot.InvertBackground = Me.InvertBackground
      toXYplot.FrameGraph = Me.FrameGraph
      toXYplot.GridDashed = Me.GridDashed
      toXYplot.XLabel = Me.XLabel
      toXYplot.Xrange = Me.Xrange
      toXYplot.Xtics = Me.Xtics
      toXYplot.Xunit = Me.Xunit
      toXYplot.Headline = Me.Headline
      toXYplot.YLabel = Me.YLabel
      toXYplot.Yrange = Me.Yrange
      toXYplot.Ytics = Me.Ytics
      toXYplot.Yunit = Me.Yunit
      toXYplot.LogX = Me.LogX
      toXYplot.LogY = Me.LogY
      ' Clearing first keeps repeated copies from piling up. Each curve is copied into a new
      ' instance, so the two charts hold different curve objects; notes are handled the same way
      ' below.
      toXYplot.CurveList.Clear()
      Dim C As New curve
      For Each C In Me.CurveList
         Dim cNew As New curve
         C.copyMe(cNew)
         toXYplot.CurveList.Add(cNew)
      Next
      toXYplot.NoteList.Clear()
      Dim N As New Note
      For Each N In Me.NoteList
         Dim nNew As New Note
         N.copyMe(nNew)
         toXYplot.NoteList.Add(nNew)
      Next
   End Sub

   Public Sub DrawGraph(ByVal AutoScaleX As Boolean, ByVal AutoScaleY As Boolean, ByVal AutoGrid As Boolean, ByVal AutoGridCount As Boolean)
      ' Text and smoothing modes come from the Options form on every draw.
      If My.Forms.Options.ckbClearType.Checked Then
         g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
      Else
         g.TextRenderingHint = TextRenderingHint.SystemDefault
      End If
      If My.Forms.Options.ckbSmoothCurves.Checked Then
         g.SmoothingMode = SmoothingMode.AntiAlias
      Else
         g.SmoothingMode = SmoothingMode.Default
      End If
      ' Autoscaling runs before layout, and setDigitalRange runs after it, using the mtop and
      ' mbottom that layout leaves, including any pixel added by OddPlotHeight.
      If AutoScaleX Or AutoScaleY Then AutoscaleCurves(AutoScaleX, AutoScaleY)
      CalculateDimensions(AutoGrid, AutoGridCount)
      If gType = graphtype.digital Then setDigitalRange()
      SetColors()
      ' Nothing is drawn when the plot area is under 2 pixels high or wide. With yn 100, mtop 20
      ' and mbottom 35, the height is 100 − 1 − 35 − 20 = 44. The width uses MarginLeft and
      ' MarginRight, so forced margins count.
      If yn - 1 - mbottom - mtop < 2 Or xn - 1 - MarginRight - MarginLeft < 2 Then
         Exit Sub
      End If
      drawplot()
      DrawAllCurves()
      ' The legend is drawn over the curves, and only when llN is positive.
      If llN > 0 Then
         DrawLegend()
      End If
      plotNotes()
   End Sub

   ''' <summary>
   ''' Same drawing sequence as DrawGraph but without autoscaling, CalculateDimensions or the
   ''' minimum-size check, so it draws with the layout already held in the fields. It goes through
   ''' the Graphics property, which returns the same object as g.
   ''' </summary>
   Friend Sub NEW_DrawGraph()
      If My.Forms.Options.ckbClearType.Checked Then
         Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
      Else
         Graphics.TextRenderingHint = TextRenderingHint.SystemDefault
      End If
      If My.Forms.Options.ckbSmoothCurves.Checked Then
         Graphics.SmoothingMode = SmoothingMode.AntiAlias
      Else
         Graphics.SmoothingMode = SmoothingMode.Default
      End If
      If gType = graphtype.digital Then setDigitalRange()
      SetColors()
      drawplot()
      DrawAllCurves()
      If llN > 0 Then
         DrawLegend()
      End If
      plotNotes()
   End Sub

   ''' <summary>
   ''' Two passes are made because the margins from CalcLegendSize feed the grid and pixel counts. The
   ''' second pass works with the margins the first one produced.
   ''' </summary>
   Friend Sub CalculateDimensions(ByVal AutoGrid As Boolean, ByVal AutoGridCount As Boolean)
      ' Within each pass the grid count is adapted before the axis grid is computed and before
      ' DefineHP, and OddPlotHeight runs before CalcLegendSize; the two flags decide only whether
      ' the first two steps run.
      For I = 1 To 2
         If AutoGridCount Then AdaptGridcount()
         If AutoGrid Then CalculateAxisGrid()
         DefineHP()

         OddPlotHeight()
         CalcLegendSize()
      Next
   End Sub

   Private Sub setDigitalRange()
      Dim Cu As Integer
      Dim I As Integer
      ' Visible curves are numbered 1, 2, 3 and so on in list order; hidden curves keep whatever
      ' digiYindex they already had.
      For I = 0 To CurveList.Count - 1
         Dim C As curve = CurveList.Item(I)
         If C.visible Then
            Cu = Cu + 1
            C.digiYindex = Cu
         End If
      Next
      ' With no visible curve, the row height falls back to three times the legend font size and
      ' NumberOfFitCurves is not updated.
      If Cu = 0 Then
         digiheight = LegendFontSz * 3
         digitopmargin = 4
         Exit Sub
      End If
      ' The free plot height is split evenly, then held between 1.5 and 3 times the legend font
      ' size. Example: yn 300, mtop 20, mbottom 35, font 8 and four curves give floor(244 / 4) =
      ' 61, capped to 24, and 244 / 24 lets 10 rows fit.
      digiheight = CInt(Math.Floor((YpixCount - mtop - mbottom - 1) / Cu))
      digiheight = Math.Min(digiheight, LegendFontSz * 3)
      ' With 30 curves the even split gives 8, raised to 12, so only floor(244 / 12) = 20 rows fit
      ' and NumberOfFitCurves falls below the visible count.
      digiheight = Math.Max(digiheight, CInt(LegendFontSz * 1.5))
      NumberOfFitCurves = CInt(Math.Floor((YpixCount - mbottom - mtop - 1) / digiheight))
      ' The trace takes digifrac of the row and the rest is split evenly above and below: a
      ' 24-pixel row gives a 14-pixel trace (CInt rounds 14.4) and a top offset of CInt(0.5 × 10)
      ' = 5.
      digitopmargin = CInt(0.5 * (digiheight - CInt(digifrac * digiheight)))
      Dim digilineheight As Integer = CInt(digiheight * digifrac)
      Dim vt, vl As Integer
      For I = 0 To CurveList.Count - 1
         Dim C As curve = CurveList.Item(I)
         If C.visible Then

            ' digiYhighPix is the upper edge (the smaller pixel value) and digiYlowPix lies
            ' digilineheight below it; with the numbers above, curve 1 spans 25..39 and curve 2
            ' spans 49..63.
            vt = mtop + digitopmargin + digiheight * (C.digiYindex - 1)
            vl = vt + digilineheight
            C.digiYhighPix = vt
            C.digiYlowPix = vl
         End If
      Next
   End Sub

   ''' <summary>
   ''' Makes the plot height yn − mbottom − mtop odd by adding one pixel to the bottom margin when
   ''' it is even. yn 100, mtop 20 and mbottom 35 give 45, so nothing changes; mbottom 34 gives 46,
   ''' so mbottom becomes 35. A repeat call with unchanged margins does nothing.
   ''' </summary>
   Private Sub OddPlotHeight()
      Dim h As Integer = yn - mbottom - mtop
      If Math.Floor(h / 2) = h / 2 Then
         mbottom = mbottom + 1
      End If
   End Sub

End Class
