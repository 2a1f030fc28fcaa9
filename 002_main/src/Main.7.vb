' Applies curve style changes and zoom steps to the plot tabs, and positions, labels and
' highlights the XY cursors of the main form. The style setters and ZoomByFactor all get their
' targets from GetAllTabsToChange and change every curve or axis range of each tab. They redraw
' each tab on its own when window synchronisation is off, or do one synchronised redraw after the
' loop when it is on. For cursors, CursorXY_setStatusTextAndLabels builds the text fields that
' drawCursorLabel paints. DrawcursorCrosshairs stores the pixel position that
' CursorXY_setPositionOfLabel then reads to place the label next to the crosshair.
Option Strict On

Imports System.Runtime.InteropServices

Imports Microsoft.Win32
Imports vb = Microsoft.VisualBasic
Imports System.Math

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Highlight curve pic"
    ''' <summary>
    ''' Sets the highlight on the plot only for one synchronised redraw: mode 2 highlights just the
    ''' active cursor's sweep, mode 1 its whole curve. Nothing happens without an active tab, a
    ''' visible active cursor and an active XY plot.
    ''' </summary>
    Private Sub HighlightCursorCurve(ByVal sweepOnly As Boolean)
        If ActiveTab() Is Nothing Then Return
        If Not ActiveTab().ActiveCursor.visible Then Return
        If activeXYplot() Is Nothing Then Return
        activeXYplot().HighlightCurveIdx = ActiveTab().ActiveCursor.curveIDX
        If sweepOnly Then
            activeXYplot().HighlightMode = 2
            activeXYplot().HighlightSweep = ActiveTab().ActiveCursor.sweep
        Else
            activeXYplot().HighlightMode = 1
        End If
        RedrawSynchActiveXY(False, False, False, False)
        ' Resetting to 0 after the redraw means later redraws draw no highlight, so the highlight
        ' lasts only until the next repaint.
        activeXYplot().HighlightMode = 0
    End Sub
#End Region

#Region "CursorXY code"
#End Region

#Region "Menu Markers and Connect Styles"
    ''' <summary>
    ''' Casts cstyle to connectstyles with no range check and gives that style to every curve of
    ''' every target tab.
    ''' </summary>
    Friend Sub setAllConnectStyles(ByVal cstyle As Integer)
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Return
        Dim i, lastIdx As Integer
        Dim tab As xyPlotTab
        For Each tab In tabs
            With tab.xyGraph
                lastIdx = tab.xyGraph.CurveList.Count - 1
                For i = 0 To lastIdx
                    tab.xyGraph.CurveList(i).connect = CType(cstyle, connectstyles)
                Next
                If Not SynchWindowsEnabled Then
                    RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
                End If
            End With
        Next
        ' With synchronised windows, one redraw after the loop replaces the per-tab redraws
        ' skipped above.
        If SynchWindowsEnabled Then
            RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as setAllConnectStyles, but sets the marker size of every curve.
    ''' </summary>
    Friend Sub setAllMarkerSizes(ByVal size As Integer)
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Return
        Dim i, lastIdx As Integer
        Dim tab As xyPlotTab
        For Each tab In tabs
            With tab.xyGraph
                lastIdx = tab.xyGraph.CurveList.Count - 1
                For i = 0 To lastIdx
                    tab.xyGraph.CurveList(i).marksize = size
                Next
                If Not SynchWindowsEnabled Then
                    RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
                End If
            End With
        Next
        If SynchWindowsEnabled Then
            RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as setAllConnectStyles, but casts mtype to marktypes for every
    ''' curve.
    ''' </summary>
    Friend Sub setAllMarkerTypes(ByVal mtype As Integer)
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Return
        Dim i, lastIdx As Integer
        Dim tab As xyPlotTab
        For Each tab In tabs
            With tab.xyGraph
                lastIdx = tab.xyGraph.CurveList.Count - 1
                For i = 0 To lastIdx
                    tab.xyGraph.CurveList(i).marktype = CType(mtype, marktypes)
                Next
                If Not SynchWindowsEnabled Then
                    RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
                End If
            End With
        Next
        If SynchWindowsEnabled Then
            RedrawSynchActiveXY(False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Gives each curve its own marker type by index: curve i gets enum value i+1, so the third
    ''' curve (i=2) gets value 3. Unlike the other setters, it always redraws each tab on its own,
    ''' whatever the synchronisation setting.
    ''' </summary>
    Friend Sub arrangeAllMarkerTypes()
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Return
        Dim i, lastIdx As Integer
        Dim tab As xyPlotTab
        For Each tab In tabs
            lastIdx = tab.xyGraph.CurveList.Count - 1
            For i = 0 To lastIdx
                tab.xyGraph.CurveList(i).marktype = CType(i + 1, marktypes)
            Next
            RedrawXYandCursorsOfTab(tab, False, False, False, False, False, True, True)
        Next
    End Sub
#End Region

#Region "FastZoom functions"
    ''' <summary>
    ''' Moves each range edge outward in pixel space by 0.25*zoomfactor of the pixel span, so the
    ''' span becomes (1 + 0.5*zoomfactor) times as wide. For example, X pixels 100..500 with
    ''' zoomfactor 1 become 0..600 (zoom out), and with zoomfactor -1 they become 200..400 (zoom
    ''' in). Converting back through Pix2xFloat/Pix2yFloat keeps the change even as seen on screen.
    ''' </summary>
    Friend Sub ZoomByFactor(ByVal zoomfactor As Double)
        Dim tabs As New List(Of xyPlotTab)
        tabs = GetAllTabsToChange()
        If tabs.Count = 0 Then Return
        ' The lock and zoom-extension options are read once and passed to the redraw calls, which
        ' handle autoscale and range extension.
        Dim lockYautoscale As Boolean = False
        If menuSessionLockYautoscale.Checked Then
            lockYautoscale = True
        End If
        Dim newXrange, newYrange As range
        Dim noZoomExtension As Boolean = False
        If My.Forms.Options.ckbNoZoomExtension.Checked Then
            noZoomExtension = True
        End If
        Dim tab As xyPlotTab
        Dim newXpixMin, newXpixMax, xPixMin, xPixMax, newYpixMin, newYpixMax, yPixMin, yPixMax As Double
        For Each tab In tabs
            With tab.xyGraph
                ' An axis locked in the session menu keeps its current range.
                If Not menuSessionLockX.Checked Then
                    xPixMin = .x2pixFloat(.Xrange.min)
                    xPixMax = .x2pixFloat(.Xrange.max)
                    newXpixMin = xPixMin - 0.25 * zoomfactor * (xPixMax - xPixMin)
                    newXpixMax = xPixMax + 0.25 * zoomfactor * (xPixMax - xPixMin)
                    newXrange.min = .Pix2xFloat(newXpixMin)
                    newXrange.max = .Pix2xFloat(newXpixMax)
                    .Xrange = newXrange
                End If
                If Not menuSessionLockY.Checked Then
                    yPixMin = .y2pixFloat(.Yrange.min)
                    yPixMax = .y2pixFloat(.Yrange.max)
                    ' If Y pixels grow downward, the span is negative, but both edges still move
                    ' outward: 400..100 with zoomfactor 1 become 475..25.
                    newYpixMin = yPixMin - 0.25 * zoomfactor * (yPixMax - yPixMin)
                    newYpixMax = yPixMax + 0.25 * zoomfactor * (yPixMax - yPixMin)
                    newYrange.min = .Pix2yFloat(newYpixMin)
                    newYrange.max = .Pix2yFloat(newYpixMax)
                    .Yrange = newYrange
                End If
                If Not SynchWindowsEnabled Then
                    RedrawXYandCursorsOfTab(tab, False, lockYautoscale, True, False, noZoomExtension, True, True)
                End If
            End With
        Next
        ' Makes one synchronised redraw for all windows in place of the per-tab redraws skipped in
        ' the loop.
        If SynchWindowsEnabled Then
            RedrawSynchActiveXY(False, lockYautoscale, True, False, noZoomExtension, True)
        End If
        ' Zooming changes the visible range, so the previous/next marker buttons are refreshed
        ' afterwards.
        UpdatePrevNextMarkerButtons()
    End Sub
#End Region


#Region "Print Document"
#End Region


#Region "PictureBox Control Points"
#End Region


    Private f As System.Windows.Forms.ToolStripMenuItem
#Region "Next/Previous Marker Update buttons"

#End Region

#Region "Labels for XY Plot"

#End Region


#Region "Highlight Curve Picture "

    Private s As System.Windows.Forms.ToolStripButton


#End Region


    ''' <summary>
    ''' Turns the cursor's data position into pixels and centres the vertical and horizontal
    ''' crosshair picture boxes on it. It returns early if the cursor's curve index is no longer in
    ''' the tab's curve list.
    ''' </summary>
    Private Sub DrawcursorCrosshairs(ByVal CursorXY1 As CursorXY, ByVal xyTab As xyPlotTab)
        If xyTab Is Nothing Then Return
        If CursorXY1.curveIDX > xyTab.xyGraph.CurveList.Count - 1 Then Return
        CursorXY1.xpix = xyTab.xyGraph.x2pix(CursorXY1.x)
        ' On digital graphs, the crosshair snaps to the curve's high or low row instead of the
        ' scaled Y value.
        If CursorXY1.XYgraph.gType = graphtype.digital Then
            With CursorXY1.XYgraph.CurveList(CursorXY1.curveIDX)
                ' Any display type other than 0 always uses the high row; type 0 compares the
                ' value with the threshold.
                If CursorXY1.y > .digiThreshold Or .digiDisplayType > 0 Then
                    CursorXY1.ypix = .digiYhighPix
                Else
                    CursorXY1.ypix = .digiYlowPix
                End If
            End With
        Else
            CursorXY1.ypix = CursorXY1.XYgraph.y2pix(CursorXY1.y)
        End If
        ' Keeps the centre at least 4 px inside the plot picture box; with a width of 300, xpix is
        ' held to 4..296.
        CursorXY1.xpix = Math.Max(CursorXY1.xpix, 4)
        CursorXY1.xpix = Math.Min(CursorXY1.xpix, XYplotPicturebox(xyTab).Width - 4)
        CursorXY1.ypix = Math.Max(CursorXY1.ypix, 4)
        CursorXY1.ypix = Math.Min(CursorXY1.ypix, XYplotPicturebox(xyTab).Height - 4)
        ' Halving width-1 centres an odd-width line exactly; a 9 px wide vertical box is shifted
        ' left by 4 so its middle column sits on xpix.
        CursorXY1.picboxV.Location = New System.Drawing.Point(CursorXY1.xpix - CInt((CursorXY1.picboxV.Width - 1) / 2), CursorXY1.ypix - CInt(CursorXY1.picboxV.Height / 2))
        CursorXY1.picboxH.Location = New System.Drawing.Point(CursorXY1.xpix - CInt(CursorXY1.picboxH.Width / 2), CursorXY1.ypix - CInt((CursorXY1.picboxH.Height - 1) / 2))
    End Sub

    ''' <summary>
    ''' Renders the label into a new bitmap the size of picboxL. Each enabled field goes on its own
    ''' line, 1.5 times the font size apart. Text comes from the labelText fields filled by
    ''' CursorXY_setStatusTextAndLabels, so those must be current before this runs.
    ''' </summary>
    Friend Sub drawCursorLabel(ByVal cursor1 As CursorXY)
        If cursor1.XYgraph Is Nothing Then Return
        If cursor1.curveIDX > cursor1.XYgraph.CurveList.Count - 1 Then Return
        Dim bgBrush As System.Drawing.SolidBrush
        Dim bmp As New System.Drawing.Bitmap(cursor1.picboxL.Width, cursor1.picboxL.Height)
        Dim lineHeight As Integer
        Dim labelFont As New System.Drawing.Font("Arial", CSng(cursor1.labelFontSize))
        Dim textBrush As System.Drawing.SolidBrush
        Dim borderPen As System.Drawing.Pen
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
        If My.Forms.Options.ckbSmoothCurves.Checked Then
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Else
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        End If
        If My.Forms.Options.ckbClearType.Checked Then
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Else
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        End If
        bgBrush = New System.Drawing.SolidBrush(cursor1.XYgraph.BackColor)
        textBrush = New System.Drawing.SolidBrush(cursor1.XYgraph.FontColor)
        ' The border takes the crosshair's colour, so a label matches its cursor.
        borderPen = New System.Drawing.Pen(cursor1.picboxH.BackColor)
        ' The tab's active cursor gets a 2 px border to stand out from the other cursors.
        If cursor1.XYtab.ActiveCursor Is cursor1 Then
            borderPen.Width = 2
        Else
            borderPen.Width = 1
        End If
        g.FillRectangle(bgBrush, 0, 0, cursor1.picboxL.Width, cursor1.picboxL.Height)
        ' Width-1 and height-1 keep the right and bottom border edges inside the bitmap.
        g.DrawRectangle(borderPen, 0, 0, cursor1.picboxL.Width - 1, cursor1.picboxL.Height - 1)
        Dim lineY As Integer = 0
        ' With a font size of 8, each line starts 12 px below the previous one.
        lineHeight = CInt(1.5 * cursor1.labelFontSize)
        If cursor1.showNumberInLabel Then
            g.DrawString(cursor1.name, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showCurveInLabel Then
            g.DrawString(cursor1.XYgraph.CurveList(cursor1.curveIDX).title, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showSweepInLabel Then
            g.DrawString(cursor1.labelTextSweep, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showSampleInLabel Then
            g.DrawString(cursor1.labelTextSample, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showYinLabel Then
            g.DrawString(cursor1.labelTextY, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showXinLabel Then
            g.DrawString(cursor1.labelTextX, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showSlopeInLabel Then
            g.DrawString(cursor1.labelTextSlope, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showDYDXinLabel Then
            g.DrawString(cursor1.labelTextDYDX, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showDYinLabel Then
            g.DrawString(cursor1.labelTextDY, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showDXinLabel Then
            g.DrawString(cursor1.labelTextDX, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showFrequencyInLabel Then
            g.DrawString(cursor1.labelTextFrequency, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        If cursor1.showDistanceInLabel Then
            g.DrawString(cursor1.labelTextDistance, labelFont, textBrush, 5, lineY)
            lineY += lineHeight
        End If
        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' holds a disposed image.
        Dim oldImage As System.Drawing.Image = cursor1.picboxL.Image
        cursor1.picboxL.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
        cursor1.picboxL.BringToFront()
        bgBrush.Dispose()
        textBrush.Dispose()
        borderPen.Dispose()
        g.Dispose()
        labelFont.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the status bar text and all label strings for cursor1, using cursor2 as the reference
    ''' point. Every difference is cursor1 minus cursor2. Absolute status values use 3 digits, while
    ''' label values use the cursor's labelDigits.
    ''' </summary>
    Private Sub CursorXY_setStatusTextAndLabels(ByVal cursor1 As CursorXY, ByVal cursor2 As CursorXY, ByVal curve2plot As XYplot)
        Dim dX As Double
        Dim dY As Double
        Dim slopeUnit As String
        Dim unitfactor As String
        Dim DXY As Double
        Dim X1eng As String
        Dim X2eng As String
        Dim N1 As Long
        Dim N2 As Long
        Dim deltaN As Long
        Dim xyPlot As XYplot = cursor1.XYgraph

        dX = cursor1.x - cursor2.x
        'relative status bar
        If Not cursor1.relativeStatusBar Then
            cursor1.statusTextX = "X:" & xyPlot.double2eng(cursor1.x, 3, True) & xyPlot.Xunit
        Else
            ' The relative status value is divided by AxisScaleX, shown with a fixed 3 decimals
            ' and followed by the axis suffix and unit.
            cursor1.statusTextX = "DX:" & Math.Round((dX / xyPlot.AxisScaleX), 3).ToString("f3") & xyPlot.Xsuffix & xyPlot.Xunit
        End If
        'X1, X2: Labels
        cursor1.labelTextX = "X:" & xyPlot.double2eng(cursor1.x, cursor1.labelDigits, True) & xyPlot.Xunit
        cursor1.labelTextDX = "DX:" & xyPlot.double2eng(dX, cursor1.labelDigits, True) & xyPlot.Xunit

        'Y1, Y2:       Labels
        If xyPlot.gType = graphtype.digital Then
            ' For display type 0, a digital value becomes 1 above the threshold and 0 otherwise;
            ' other types round the Y value to the nearest Long.
            With cursor1.XYgraph.CurveList(cursor1.curveIDX)
                Select Case (.digiDisplayType)
                    Case 0 'high low
                        If cursor1.y > .digiThreshold Then
                            N1 = 1
                        Else
                            N1 = 0
                        End If
                    Case Else
                        N1 = CType(cursor1.y, Long)
                End Select
            End With
            With cursor2.XYgraph.CurveList(cursor2.curveIDX)
                Select Case (.digiDisplayType)
                    Case 0 'high low
                        If cursor2.y > .digiThreshold Then
                            N2 = 1
                        Else
                            N2 = 0
                        End If
                    Case Else
                        N2 = CType(cursor2.y, Long)
                End Select
            End With
            ' The difference of the two digital values, e.g. 5 - 3 = 2, is formatted by the
            ' curve's own digital converter.
            deltaN = N1 - N2

            With cursor1.XYgraph.CurveList(cursor1.curveIDX)
                X1eng = .ConvertDigtialValueToString(N1, True)
                X2eng = .ConvertDigtialValueToString(deltaN, True)
            End With
            If Not cursor1.relativeStatusBar Then
                cursor1.statusTextY = "Y:" & X1eng
            Else
                cursor1.statusTextY = "DY:" & X2eng
            End If
            cursor1.labelTextY = "Y:" & X1eng
            cursor1.labelTextDY = "DY:" & X2eng

            cursor1.labelTextDistance = "Dist: n.a."
        Else
            dY = cursor1.y - cursor2.y
            If Not cursor1.relativeStatusBar Then
                cursor1.statusTextY = "Y:" & xyPlot.double2eng(cursor1.y, 3, True) & xyPlot.Yunit
            Else
                cursor1.statusTextY = "DY:" & Math.Round((dY / xyPlot.AxisScaleY), 3).ToString("f3") & xyPlot.Ysuffix & xyPlot.Yunit
            End If
            cursor1.labelTextY = "Y:" & xyPlot.double2eng(cursor1.y, cursor1.labelDigits, True) & xyPlot.Yunit
            cursor1.labelTextDY = "DY:" & xyPlot.double2eng(dY, cursor1.labelDigits, True) & xyPlot.Yunit

        End If

        'DY/DX slope:  dY/dX in Y unit per Xsuffix/X unit
        If xyPlot.Yunit.Length = 0 And xyPlot.Xunit.Length = 0 And xyPlot.Xsuffix.Length = 0 Then
            unitfactor = ""
        ElseIf xyPlot.Xunit.Length > 0 Or xyPlot.Xsuffix.Length > 0 Then
            ' The slope unit is the Y unit over the suffixed X unit, e.g. Yunit V, Xsuffix m and
            ' Xunit s give V/ms; with no X unit or suffix, it is just the Y unit.
            unitfactor = xyPlot.Yunit & "/" & xyPlot.Xsuffix & xyPlot.Xunit
        Else
            unitfactor = xyPlot.Yunit
        End If

        ' When dX is zero the ratio is shown as INF, which avoids the division.
        If dX = 0 Then
            cursor1.labelTextDYDX = "DY/DX:INF"
        Else
            dY = cursor1.y - cursor2.y
            ' Multiplying by AxisScaleX expresses the ratio per scaled X unit, which matches the
            ' Xsuffix in unitfactor.
            DXY = ((dY / dX) * xyPlot.AxisScaleX)
            cursor1.labelTextDYDX = "DY/DX:" & xyPlot.double2eng(DXY, cursor1.labelDigits, True) & unitfactor
        End If

        'slope is ΔY/ΔX in Yunit
        'Slope:
        cursor1.labelTextSlope = "Slope:" & xyPlot.double2eng(cursor1.slope * xyPlot.AxisScaleX, cursor1.labelDigits, True) & unitfactor

        'show frequency 1/DX
        If xyPlot.Xunit.Length = 0 Then
            ' The reciprocal unit is chosen case-insensitively: s gives Hz, hz gives s, any other
            ' unit u gives /u, and no unit gives none.
            slopeUnit = ""
        ElseIf xyPlot.Xunit.ToLower = "s" Then
            slopeUnit = "Hz"
        ElseIf xyPlot.Xunit.ToLower = "hz" Then
            slopeUnit = "s"
        Else
            slopeUnit = "/" & xyPlot.Xunit
        End If
        ' With dX zero, 1/Abs(0) gives positive infinity under IEEE double arithmetic, not an
        ' exception.
        cursor1.labelTextFrequency = "|1/DX|:" & xyPlot.double2eng((1 / Abs(dX)), cursor1.labelDigits, True) & slopeUnit

        ' The sample number is shown 1-based. When the cursor lies between two samples, "-" means
        ' the closest is the next sample and "+" means the previous one. With previous 9, next 10
        ' and closest 10, the text is Sample:11-.
        cursor1.labelTextSample = "Sample:" & (cursor1.CurveSampleClosest + 1).ToString
        If cursor1.curveSampleNext <> cursor1.curveSamplePrevious Then
            If cursor1.CurveSampleClosest = cursor1.curveSampleNext Then
                cursor1.labelTextSample &= "-"
            Else
                cursor1.labelTextSample &= "+"
            End If
        End If
        cursor1.labelTextSweep = "Sweep:" & cursor1.sweep.ToString

        'Distance
        Dim xydist As Double
        Dim xydistText As String
        ' The Euclidean distance is in data units. A unit is shown only when the X and Y units
        ' match, otherwise "?".
        xydist = Sqrt(dX * dX + dY * dY)
        If xyPlot.Xunit = xyPlot.Yunit Then
            xydistText = xyPlot.Xunit
        Else
            xydistText = "?"
        End If
        cursor1.labelTextDistance = "Dist:" & xyPlot.double2eng(xydist, cursor1.labelDigits, True) & xydistText
    End Sub


    ''' <summary>
    ''' Places the label diagonally next to the crosshair with a 4 px gap, based on labelLocation
    ''' 0..3. It reads xpix and ypix as last set by DrawcursorCrosshairs. Values outside 0..9 put
    ''' the label at (100,100).
    ''' </summary>
    Private Sub CursorXY_setPositionOfLabel(ByVal CursorXY1 As CursorXY)
        Dim x As Integer
        Dim y As Integer

        Select Case CursorXY1.labelLocation
            Case 0 ' left/above
                ' Left-side placements subtract the label width as well as the gap, so the label's
                ' right edge ends 4 px before the crosshair.
                x = CursorXY1.xpix - CursorXY1.picboxL.Width - 4
                y = CursorXY1.ypix - CursorXY1.picboxL.Height - 4
            Case 1 ' right/above
                x = CursorXY1.xpix + 4
                y = CursorXY1.ypix - CursorXY1.picboxL.Height - 4

            Case 2 ' right/below
                x = CursorXY1.xpix + 4
                y = CursorXY1.ypix + 4
            Case 3 '  left/below
                x = CursorXY1.xpix - CursorXY1.picboxL.Width - 4
                y = CursorXY1.ypix + 4
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case Else
                x = 100
                y = 100
        End Select
        CursorXY1.picboxL.Location = New System.Drawing.Point(x, y)
    End Sub
End Class
