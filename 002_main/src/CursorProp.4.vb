' Handlers for the cursor property window that move the active cursor of the active plot tab by
' one pixel, one sample, one grid line, to a target Y, to a sample number or to a ranked Y
' extreme, and that fill the cursor readout boxes. Each move gets the tab from
' My.Forms.Main.ActiveTab(), changes the cursor's x or its curveSamplePrevious/curveSampleNext
' pair, and then calls My.Forms.Main.UpdateCursors followed by getValuesFromGraph.
' UpdateCursorInfoBoxes builds X, Y, delta, slope, frequency and distance text from both cursors
' of the tab, using ScientificString or double2eng. Most checkbox and combo handlers return early
' while updatingControls is set. The adjustingMaxNud and adjustingMinNud flags make the rank
' spinners re-run the extreme search only after the matching button has been pressed.
Partial Public Class CursorProp
    Inherits System.Windows.Forms.Form

    Friend Sub MoveActiveCursorPixelRight()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim xnew, pix As Double
        Dim cursor As CursorXY = My.Forms.Main.ActiveTab().ActiveCursor
        ' Converts the cursor x to a pixel, adds one pixel and converts back, so a step is one
        ' screen pixel wide whatever the zoom level.
        xnew = cursor.XYgraph.Pix2x(cursor.XYgraph.x2pix(cursor.x) + 1)
        pix = cursor.XYgraph.x2pix(xnew)
        ' The new pixel is clamped between the pixels of Xrange.min and Xrange.max, so the cursor
        ' cannot step past the visible x range. The final x then comes from Pix2xFloat.
        pix = Math.Max(pix, cursor.XYgraph.x2pix(cursor.XYgraph.Xrange.min))
        pix = Math.Min(pix, cursor.XYgraph.x2pix(cursor.XYgraph.Xrange.max))
        xnew = cursor.XYgraph.Pix2xFloat(pix)
        cursor.MoveToXvalueInSweep(xnew, cursor.sweep)
        cursor = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub btnSampleLeft_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSampleLeft.Click
        MoveActiveCursorSampleLeft()
    End Sub

    Friend Sub MoveActiveCursorSampleLeft()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim n As Integer
        Dim cursor As CursorXY = My.Forms.Main.ActiveTab().ActiveCursor
        'correct, when both cursors are on the same sample
        If cursor.curveSamplePrevious = cursor.curveSampleNext Then
            n = cursor.curveSamplePrevious - 1
        Else
            n = cursor.curveSamplePrevious
        End If
        ' Skip-equal mode keeps walking left across runs of equal Y. Analog curves stop at the
        ' first sample whose y differs from the sample before it. Digital curves compare the
        ' integer y with the sample after it. The n >= 1 bound keeps the n - 1 lookup inside the
        ' data.
        If ckbSkipEqualY.Checked Then
            Do While n < cursor.XYgraph.CurveList(cursor.curveIDX).samples - 1 AndAlso n >= 1
                If cursor.XYgraph.gType = graphtype.analog Then
                    If cursor.XYgraph.CurveList(cursor.curveIDX).data(n).y = cursor.XYgraph.CurveList(cursor.curveIDX).data(n - 1).y Then
                        n -= 1
                    Else
                        Exit Do
                    End If
                ElseIf CInt(cursor.XYgraph.CurveList(cursor.curveIDX).data(n).y) <> CInt(cursor.XYgraph.CurveList(cursor.curveIDX).data(n + 1).y) Then
                    Exit Do
                Else
                    n -= 1
                End If
            Loop
        End If
        ' Clamps to the first sample when the step or the skip walk goes below zero.
        n = Math.Max(0, n)
        ' Setting both indices to n marks the cursor as sitting on that sample.
        ' MoveToClosestSample then places it there, and CalcSweepNo works out which sweep that
        ' sample belongs to.
        cursor.curveSamplePrevious = n
        cursor.curveSampleNext = n
        cursor.MoveToClosestSample()
        cursor.CalcSweepNo()
        cursor = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub btnSampleRight_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSampleRight.Click
        MoveActiveCursorSampleRight()
    End Sub

    Friend Sub MoveActiveCursorSampleRight()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim n As Integer
        Dim cursor As CursorXY = My.Forms.Main.ActiveTab().ActiveCursor
        'correct, when both cursors are on the same sample
        If cursor.curveSamplePrevious = cursor.curveSampleNext Then
            n = cursor.curveSampleNext + 1
        Else
            n = cursor.curveSampleNext
        End If
        ' In skip-equal mode, both analog and digital curves compare y with the sample before n
        ' and advance while they match. The walk stops at the first sample that starts a new
        ' value.
        If ckbSkipEqualY.Checked Then
            Do While n < cursor.XYgraph.CurveList(cursor.curveIDX).samples - 1 AndAlso n >= 1
                If cursor.XYgraph.gType = graphtype.analog Then
                    If cursor.XYgraph.CurveList(cursor.curveIDX).data(n).y = cursor.XYgraph.CurveList(cursor.curveIDX).data(n - 1).y Then
                        n += 1
                    Else
                        Exit Do
                    End If
                ElseIf CInt(cursor.XYgraph.CurveList(cursor.curveIDX).data(n).y) <> CInt(cursor.XYgraph.CurveList(cursor.curveIDX).data(n - 1).y) Then
                    Exit Do
                Else
                    n += 1
                End If
            Loop
        End If
        ' Clamps to the last sample index (samples - 1) when the step runs past the end of the
        ' curve.
        n = Math.Min(cursor.XYgraph.CurveList(cursor.curveIDX).samples - 1, n)
        cursor.curveSamplePrevious = n
        cursor.curveSampleNext = n
        cursor.MoveToClosestSample()
        cursor.CalcSweepNo()
        cursor = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub btnGridRight_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridRight.Click
        MoveActiveCursorGridRight()
    End Sub

    Friend Sub MoveActiveCursorGridRight()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim pix As Integer
        Dim pix0 As Integer
        Dim x As Double

        Dim cursor As CursorXY = My.Forms.Main.ActiveTab().ActiveCursor
        pix0 = cursor.XYgraph.x2pix(cursor.x)
        x = cursor.x

        ' Asks for successive grid x values to the right until one lands on a pixel strictly right
        ' of the starting pixel. Grid lines that map to the cursor's own pixel are skipped. The
        ' loop also stops once it reaches the pixel of Xrange.max.
        Do
            x = cursor.XYgraph.nextRightXmgrid(x, False)
            pix = cursor.XYgraph.x2pix(x)
        Loop While pix <= pix0 AndAlso pix < cursor.XYgraph.x2pix(cursor.XYgraph.Xrange.max)
        cursor.MoveToXvalueInSweep(x, cursor.sweep)
        cursor = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub btnGridLeft_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridLeft.Click
        MoveActiveCursorGridLeft()
    End Sub

    Friend Sub MoveActiveCursorGridLeft()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim pix As Integer
        Dim pix0 As Integer
        Dim x As Double

        Dim cursor As CursorXY = My.Forms.Main.ActiveTab().ActiveCursor
        pix0 = cursor.XYgraph.x2pix(cursor.x)
        x = cursor.x
        ' Mirror of the right grid step. It loops until the pixel is strictly left of the start or
        ' the pixel of Xrange.min is reached.
        Do
            x = cursor.XYgraph.nextLeftXmgrid(x, False)
            pix = cursor.XYgraph.x2pix(x)
        Loop While pix >= pix0 AndAlso pix > cursor.XYgraph.x2pix(cursor.XYgraph.Xrange.min)
        cursor.MoveToXvalueInSweep(x)
        cursor = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Reads the target Y from txtYtarget and returns Double.NaN when the text cannot be parsed,
    ''' which the callers test for. It also colours the box light yellow on failure and white on
    ''' success.
    ''' </summary>
    Private Function TargetValueY() As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        Dim valueDigital As Integer
        Dim valueAnalog As Double
        ' Analog graphs accept engineering notation through IO.parseEng. Digital graphs need an
        ' integer, so they take the branch below.
        If tab.xyGraph.gType = graphtype.analog Then
            If IO.parseEng(txtYtarget.Text, valueAnalog) Then
                txtYtarget.BackColor = Color.White
                Return valueAnalog
            End If
            txtYtarget.BackColor = Color.LightYellow
            Return Double.NaN

        End If
        txtYtarget.BackColor = Color.White
        Try
            If ckbYhex.Checked Then
                ' Hex input is made into a VB hex literal by prefixing "&H" before CInt. A leading
                ' "-" is stripped first and the result negated, so "-1F" gives -31. An empty box
                ' makes Text(0) throw, which the Catch turns into NaN.
                If CStr(txtYtarget.Text(0)) = "-" Then
                    Dim tmp As String = "&H" & txtYtarget.Text.Substring(1)
                    valueDigital = CInt(tmp)
                    valueDigital = -valueDigital
                Else
                    Dim tmp As String = "&H" & txtYtarget.Text
                    valueDigital = CInt(tmp)
                End If
            Else
                valueDigital = CInt(txtYtarget.Text)
            End If
        Catch ex As Exception
            txtYtarget.BackColor = Color.LightYellow
            Return Double.NaN
        End Try
        Return valueDigital
    End Function

    Private Sub btnYLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYLeft.Click
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim x As Double
        Dim y As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        y = TargetValueY()
        If Double.IsNaN(y) Then Exit Sub
        If tab.ActiveCursor Is Nothing Then Exit Sub
        ' Hands the cursor's curve, sweep, current x and the target y to yLeftx. The cursor moves
        ' to the returned x without leaving its sweep.
        x = My.Forms.Main.activeXYplot().yLeftx(My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX), tab.ActiveCursor.sweep, tab.ActiveCursor.x, y)
        tab.ActiveCursor.MoveToXvalueInSweep(x, tab.ActiveCursor.sweep)

        ' Readouts are refreshed before UpdateCursors so the text boxes match the new position.
        UpdateCursorInfoBoxes()

        tab = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())

        getValuesFromGraph()
    End Sub

    Private Sub btnYRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYRight.Click
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim x As Double
        Dim y As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        y = TargetValueY()
        If Double.IsNaN(y) Then Exit Sub
        If tab.ActiveCursor Is Nothing Then Exit Sub
        ' Same as the left search but through yRightx. Pressing Enter in txtYtarget also triggers
        ' this search, because btnYRight is made the AcceptButton there.
        x = My.Forms.Main.activeXYplot().yRightx(My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX), tab.ActiveCursor.sweep, tab.ActiveCursor.x, y)
        tab.ActiveCursor.MoveToXvalueInSweep(x, tab.ActiveCursor.sweep)

        UpdateCursorInfoBoxes()

        tab = Nothing
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())

        getValuesFromGraph()
    End Sub

    Private Sub ckbPTlimit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbPTlimit.CheckedChanged
        If updatingControls Then Exit Sub
        getValuesFromGraph()
    End Sub

    ''' <summary>
    ''' Fills the readout boxes. P1 is always the active cursor and P2 the other one, so dx and dy
    ''' are measured from the other cursor to the active one and change sign when the active cursor
    ''' changes.
    ''' </summary>
    Private Sub UpdateCursorInfoBoxes()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        Dim digits As Integer
        Dim dx, dy, slope As Double
        Dim dxS As String
        Dim dyS As String
        Dim P1, P2 As CursorXY
        Dim distanceD As Double
        Dim distanceS As String
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        If tab.ActiveCursorIndex = 1 Then
            P1 = tab.Cursor1
            P2 = tab.Cursor2
        Else
            P1 = tab.Cursor2
            P2 = tab.Cursor1
        End If

        dx = P1.x - P2.x
        dy = P1.y - P2.y
        slope = dy / dx


        ' Builds the unit for slope values. With Yunit "V", Xsuffix "m" and Xunit "s" it gives
        ' "V/ms". With no x unit or suffix it gives only the Y unit, and with no units at all it
        ' gives empty text.
        If tab.xyGraph.Yunit.Length = 0 And tab.xyGraph.Xunit.Length = 0 And tab.xyGraph.Xsuffix.Length = 0 Then
            dyS = ""
        ElseIf tab.xyGraph.Xunit.Length > 0 Or tab.xyGraph.Xsuffix.Length > 0 Then
            dyS = tab.xyGraph.Yunit & "/" & tab.xyGraph.Xsuffix & tab.xyGraph.Xunit
        Else
            dyS = tab.xyGraph.Yunit
        End If

        ' Builds the unit for the frequency box 1/|dx|. Seconds give "Hz", hertz give "s", and any
        ' other unit u gives "/u".
        If tab.xyGraph.Xunit.Length = 0 Then
            dxS = ""
        ElseIf tab.xyGraph.Xunit.ToLower = "s" Then
            dxS = "Hz"
        ElseIf tab.xyGraph.Xunit.ToLower = "hz" Then
            dxS = "s"
        Else
            dxS = "/" & tab.xyGraph.Xunit
        End If

        ' Maps the digits combo to decimal places. Index 0 gives 1, 1 gives 3, 2 gives 6, 3 gives
        ' 9, and anything else, including no selection (-1), gives 12.
        Select Case cmbDigits.SelectedIndex
            Case 0
                digits = 1
            Case 1
                digits = 3
            Case 2
                digits = 6
            Case 3
                digits = 9
            Case Else
                digits = 12
        End Select


        ' Engineering text is used only for a linear X axis. Log X falls back to scientific
        ' notation, and the unit suffix is then left off.
        If ckbEngineering.Checked And tab.xyGraph.LogX = False Then
            txtXvalue.Text = tab.xyGraph.double2eng(tab.ActiveCursor.x, digits, True) & tab.xyGraph.Xunit
            txtdXvalue.Text = tab.xyGraph.double2eng(dx, digits, True) & tab.xyGraph.Xunit
            txtFrequency.Text = tab.xyGraph.double2eng(1 / Math.Abs(dx), digits, True) & dxS
        Else
            txtXvalue.Text = ScientificString(tab.ActiveCursor.x, digits)
            txtdXvalue.Text = ScientificString(dx, digits)
            txtFrequency.Text = ScientificString(1 / Math.Abs(dx), digits)
        End If

        ' Digital curves show Y and dY through the curve's own value-to-string conversion after
        ' rounding to Long. Distance is not defined there, so it shows "n.a.".
        If tab.ActiveCursor.XYgraph.gType = graphtype.digital Then
            txtYvalue.Text = tab.xyGraph.CurveList(tab.ActiveCursor.curveIDX).ConvertDigtialValueToString(CLng(tab.ActiveCursor.y), True)
            txtdYvalue.Text = tab.xyGraph.CurveList(tab.ActiveCursor.curveIDX).ConvertDigtialValueToString(CLng(dy), True)
            If ckbEngineering.Checked Then
                If dx = 0 Then
                    txtDyDx.Text = "n.a."
                Else
                    ' A zero dx would make the slope infinite or NaN, so "n.a." is shown instead.
                    ' In engineering mode the slope is multiplied by AxisScaleX before formatting.
                    txtDyDx.Text = tab.xyGraph.double2eng(slope * tab.xyGraph.AxisScaleX, digits, True) & dyS
                End If
                txtSlope.Text = tab.xyGraph.double2eng(tab.ActiveCursor.slope * tab.xyGraph.AxisScaleX, digits, True) & dyS
                txtDistance.Text = "n.a."
            Else
                If dx = 0 Then
                    txtDyDx.Text = "n.a."
                Else
                    txtDyDx.Text = ScientificString(slope, digits)
                End If
                txtSlope.Text = ScientificString(tab.ActiveCursor.slope, digits)
                txtDistance.Text = "n.a."
            End If
        Else
            ' Euclidean distance between the cursors in data units. It gets a unit only when X and
            ' Y share one, and "?" otherwise.
            distanceD = Math.Sqrt(dx * dx + dy * dy)
            If tab.xyGraph.Xunit = tab.xyGraph.Yunit Then
                distanceS = tab.xyGraph.Xunit
            Else
                distanceS = "?"
            End If

            If ckbEngineering.Checked And tab.xyGraph.LogY = False Then
                txtYvalue.Text = tab.xyGraph.double2eng(tab.ActiveCursor.y, digits, True) & tab.xyGraph.Yunit
                txtdYvalue.Text = tab.xyGraph.double2eng(dy, digits, True) & tab.xyGraph.Yunit
                If dx = 0 Then
                    txtDyDx.Text = "n.a."
                Else
                    txtDyDx.Text = tab.xyGraph.double2eng(slope * tab.xyGraph.AxisScaleX, digits, True) & dyS
                End If
                txtSlope.Text = tab.xyGraph.double2eng(tab.ActiveCursor.slope * tab.xyGraph.AxisScaleX, digits, True) & dyS
                txtDistance.Text = tab.xyGraph.double2eng(distanceD, digits, True) & distanceS
            Else
                txtYvalue.Text = ScientificString(tab.ActiveCursor.y, digits)
                txtdYvalue.Text = ScientificString(dy, digits)
                If dx = 0 Then
                    txtDyDx.Text = "n.a."
                Else
                    txtDyDx.Text = ScientificString(slope, digits)
                End If
                txtSlope.Text = ScientificString(tab.ActiveCursor.slope, digits)
                txtDistance.Text = ScientificString(distanceD, digits)
            End If
        End If
        ' Sample numbers are shown 1-based. A cursor on index 4 shows "5", and one between 4 and 5
        ' shows "5 to 6".
        If tab.ActiveCursor.curveSampleNext = tab.ActiveCursor.curveSamplePrevious Then
            txtSampleNumber.Text = (tab.ActiveCursor.curveSampleNext + 1).ToString
        Else
            txtSampleNumber.Text = (tab.ActiveCursor.curveSamplePrevious + 1).ToString & " to " & (tab.ActiveCursor.curveSampleNext + 1).ToString
        End If
        tab = Nothing
    End Sub

    ''' <summary>
    ''' Builds a custom .NET format with the given number of decimals and a two-digit exponent.
    ''' "e-00" shows a minus sign only for negative exponents, so with 3 digits 0.0042 becomes
    ''' "4.200e-03" and 12346 becomes "1.235e04".
    ''' </summary>
    Friend Function ScientificString(ByVal Value As Double, ByVal digits As Integer) As String
        Dim n As Integer
        Dim s As String = "0."
        For n = 1 To digits
            s &= "0"
        Next
        s &= "e-00"
        ScientificString = Value.ToString(s)
    End Function

    Private Sub cmbDigits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDigits.SelectedIndexChanged
        If updatingControls Then Exit Sub
        UpdateCursorInfoBoxes()
    End Sub

    Private Sub ckbEngineering_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbEngineering.CheckedChanged
        If updatingControls Then Exit Sub
        UpdateCursorInfoBoxes()
    End Sub

    Private Sub txtXtarget_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXtarget.GotFocus
        ' While the X target box has focus, Enter presses btnSetX. The setting is cleared on
        ' leaving, so Enter elsewhere in the form does not trigger it.
        Me.AcceptButton = btnSetX
    End Sub

    Private Sub txtXtarget_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXtarget.LostFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtYtarget_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYtarget.GotFocus
        Me.AcceptButton = btnYRight
    End Sub

    Private Sub txtYtarget_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYtarget.LostFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub ckbTrackCursorsX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbTrackCursorsX.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then
            Exit Sub
        End If
        If updatingControls Then Exit Sub

        ' Both cursors get the same tracking flag so either one can lead.
        My.Forms.Main.ActiveTab().Cursor1.trackCursors = ckbTrackCursorsX.Checked
        My.Forms.Main.ActiveTab().Cursor2.trackCursors = ckbTrackCursorsX.Checked

        ' Turning tracking on copies the active cursor's x to the other cursor, so both start from
        ' the same x.
        If ckbTrackCursorsX.Checked Then
            Dim xnew As Double
            Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
            If tab.ActiveCursor Is Nothing Then Exit Sub
            xnew = tab.ActiveCursor.x
            If tab.ActiveCursorIndex = 1 Then
                tab.Cursor2.x = xnew
            Else
                tab.Cursor1.x = xnew
            End If

            tab = Nothing
        End If
        UpdateCursorInfoBoxes()
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub cmbWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWidth.SelectedIndexChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Dim w As Integer
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        Try
            ' The chosen width becomes the width of the vertical line box and the height of the
            ' horizontal one, so both lines have the same thickness. Text that is not a number
            ' makes CInt throw, and the Catch leaves the width as it was.
            w = CInt(cmbWidth.Text)
            tab.ActiveCursor.picboxV.Width = w
            tab.ActiveCursor.picboxH.Height = w
            My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        Catch ex As Exception
        End Try
        tab = Nothing
    End Sub

    Private Sub cmbColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColor.SelectedIndexChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        ' The combo's index is stored directly as colormode, so the order of the combo items must
        ' match the colour modes.
        My.Forms.Main.ActiveTab().ActiveCursor.colormode = cmbColor.SelectedIndex
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub ckbSnapToSamples_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbSnapToSamples.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        My.Forms.Main.ActiveTab().ActiveCursor.snaptosamples = ckbSnapToSamples.Checked
    End Sub

    Private Sub btnGotoSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGotoSample.Click
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        Dim n As Integer
        Dim m As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        ' The user enters a 1-based sample number. CInt rounds it, and it is then clamped to 1
        ' through the curve's sample count. With 1000 samples, 0 becomes 1 (index 0) and 5000
        ' becomes 1000 (index 999). The clamped number is written back to the box.
        If IO.parseEng(txtTargetSample.Text, m) Then
            n = CInt(m)
            n = Math.Max(1, n)
            n = Math.Min(n, My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).samples)
            tab.ActiveCursor.curveSampleNext = n - 1
            tab.ActiveCursor.curveSamplePrevious = n - 1
            txtTargetSample.Text = n.ToString
            tab.ActiveCursor.MoveToClosestSample()
            tab.ActiveCursor.CalcSweepNo()
        End If

        tab = Nothing

        UpdateCursorInfoBoxes()
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub txtTargetSample_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTargetSample.GotFocus
        Me.AcceptButton = btnGotoSample
    End Sub

    Private Sub txtTargetSample_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTargetSample.LostFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub btnGotoMaximum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGotoMaximum.Click
        ' The flag is set here so that later changes of nudMaxRank repeat the search. Until the
        ' button has been pressed once, the spinner only holds the rank.
        adjustingMaxNud = True
        updateMaximum()
    End Sub


    Private Sub updateMaximum()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot().CurveList.Count = 0 Then Exit Sub
        Dim samp1, samp2, maxSamp As Integer
        Dim xOfMax As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).SweepIndexRange(tab.ActiveCursor.sweep, samp1, samp2)
        ' MaxYsampleNo gets the rank from nudMaxRank, the cursor's sweep and whether the graph is
        ' digital. A negative result means no sample was found for that rank, and the spinner
        ' turns yellow instead of moving the cursor.
        maxSamp = My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).MaxYsampleNo(CInt(nudMaxRank.Value), tab.ActiveCursor.sweep, tab.ActiveCursor.XYgraph.gType = graphtype.digital)
        If maxSamp >= 0 Then
            nudMaxRank.BackColor = Color.White
            xOfMax = My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).data(maxSamp).x
            tab.ActiveCursor.MoveToXvalueInSweep(xOfMax, tab.ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
            My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
            getValuesFromGraph()
        Else
            nudMaxRank.BackColor = Color.Yellow
        End If
        tab = Nothing
    End Sub

    Private Sub updateMinimum()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot().CurveList.Count = 0 Then Exit Sub

        Dim minSamp As Integer
        Dim xOfMin As Double
        Dim tab As xyPlotTab = My.Forms.Main.ActiveTab()
        ' Same as updateMaximum but for the ranked minimum from nudMinRank.
        minSamp = My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).MinYsampleNo(CInt(nudMinRank.Value), tab.ActiveCursor.sweep, tab.ActiveCursor.XYgraph.gType = graphtype.digital)

        If minSamp >= 0 Then
            nudMinRank.BackColor = Color.White
            xOfMin = My.Forms.Main.activeXYplot().CurveList(tab.ActiveCursor.curveIDX).data(minSamp).x
            tab.ActiveCursor.MoveToXvalueInSweep(xOfMin, tab.ActiveCursor.sweep)
            UpdateCursorInfoBoxes()
            My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
            getValuesFromGraph()
        Else
            nudMinRank.BackColor = Color.Yellow
        End If
        tab = Nothing
    End Sub

    Private Sub nudMaxRank_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMaxRank.ValueChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub
        If adjustingMaxNud Then
            updateMaximum()
        End If
    End Sub

    Private Sub btnGotoMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGotoMin.Click
        adjustingMinNud = True
        updateMinimum()
    End Sub

    Private Sub nudMinRank_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMinRank.ValueChanged
        If adjustingMinNud Then
            updateMinimum()
        End If
    End Sub

    Private Sub btnCenterX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCenterX.Click
        CenterActiveCursorX()
    End Sub

    Friend Sub CenterActiveCursorX()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If Not My.Forms.Main.ActiveTab().ActiveCursor.visible Then Exit Sub
        ' Only a visible active cursor can recentre the plot. Its x becomes Xcenter, and the plot
        ' is redrawn through RedrawSynchActiveXY.
        My.Forms.Main.activeXYplot().Xcenter = My.Forms.Main.ActiveTab().ActiveCursor.x
        My.Forms.Main.RedrawSynchActiveXY(False, True, False, True)
    End Sub

    Private Sub btnCenterY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCenterY.Click
        CenterActiveCursorY()
    End Sub

    Friend Sub CenterActiveCursorY()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If Not My.Forms.Main.ActiveTab().ActiveCursor.visible Then Exit Sub
        My.Forms.Main.activeXYplot().Ycenter = My.Forms.Main.ActiveTab().ActiveCursor.y
        My.Forms.Main.RedrawSynchActiveXY(False, True, False, True)
    End Sub

    Private Sub btnZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZoom.Click
        ZoomCursors()
    End Sub

    ''' <summary>
    ''' Zooms to the box spanned by both cursors, so both must be visible. A 5% margin of each span
    ''' is added on every side. Cursors at x 2 and 4 give dx 2 and an x range of 1.9 to 4.1.
    ''' </summary>
    Friend Sub ZoomCursors()
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If Not My.Forms.Main.ActiveTab().Cursor1.visible Then Exit Sub
        If Not My.Forms.Main.ActiveTab().Cursor2.visible Then Exit Sub

        Dim xRange As range
        Dim yRange As range
        Dim dx, dy As Double

        With My.Forms.Main.ActiveTab()
            xRange.min = Math.Min(.Cursor1.x, .Cursor2.x)
            xRange.max = Math.Max(.Cursor1.x, .Cursor2.x)
            yRange.min = Math.Min(.Cursor1.y, .Cursor2.y)
            yRange.max = Math.Max(.Cursor1.y, .Cursor2.y)

        End With

        My.Forms.Main.activeXYplot().Xrange = xRange
        My.Forms.Main.activeXYplot().Yrange = yRange

        dx = xRange.max - xRange.min
        dy = yRange.max - yRange.min

        xRange.min = xRange.min - 0.05 * dx
        xRange.max = xRange.max + 0.05 * dx
        yRange.min = yRange.min - 0.05 * dy
        yRange.max = yRange.max + 0.05 * dy

        My.Forms.Main.activeXYplot().Xrange = xRange
        My.Forms.Main.activeXYplot().Yrange = yRange
        My.Forms.Main.RedrawSynchActiveXY(False, True, False, False)
    End Sub

    Private Sub nudSweep_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSweep.ValueChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        If My.Forms.Main.activeXYplot().CurveList.Count = 0 Then Exit Sub
        ' Sweep 0 is skipped. Stepping down from 1 jumps to -1, and stepping up from -1 jumps to
        ' 1. Setting Value raises ValueChanged again, and that nested call handles the new value.
        If nudSweep.Value = 0 And lastSweepNumber = 1 Then
            nudSweep.Value = -1
        End If
        If nudSweep.Value = 0 And lastSweepNumber = -1 Then
            nudSweep.Value = 1
        End If
        ' lastSweepNumber is recorded before the updatingControls check, so the skip over 0 also
        ' works after programmatic changes.
        lastSweepNumber = CInt(nudSweep.Value)
        If updatingControls Then Exit Sub

        ' Keeps the cursor's current x and moves it into the selected sweep.
        With My.Forms.Main.ActiveTab().ActiveCursor
            .MoveToXvalueInSweep(.x, CInt(nudSweep.Value))
        End With
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
        getValuesFromGraph()
    End Sub

    Private Sub ckbShowSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowSweep.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        ' This and the following label checkboxes copy their state onto the active cursor and
        ' redraw it. They are skipped while updatingControls is set, so filling the form does not
        ' write back to the cursor.
        My.Forms.Main.ActiveTab().ActiveCursor.showSweepInLabel = ckbShowSweep.Checked
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
    End Sub

    Private Sub ckbShowSample_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowSample.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        My.Forms.Main.ActiveTab().ActiveCursor.showSampleInLabel = ckbShowSample.Checked
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
    End Sub

    Private Sub ckbShowY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowY.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        My.Forms.Main.ActiveTab().ActiveCursor.showYinLabel = ckbShowY.Checked
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
    End Sub

    Private Sub ckbShowX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowX.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        My.Forms.Main.ActiveTab().ActiveCursor.showXinLabel = ckbShowX.Checked
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
    End Sub

    Private Sub ckbShowCursorNumber_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowCursorNumber.CheckedChanged
        If My.Forms.Main.ActiveTab() Is Nothing Then Exit Sub
        If updatingControls Then Exit Sub

        My.Forms.Main.ActiveTab().ActiveCursor.showNumberInLabel = ckbShowCursorNumber.Checked
        My.Forms.Main.UpdateCursors(My.Forms.Main.ActiveTab())
    End Sub

    Private Sub Label3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.DoubleClick
        If My.Forms.Main.ActiveTab() Is Nothing OrElse My.Forms.Main.activeXYplot() Is Nothing Then Exit Sub
        ' Double-clicking the label flips the sign of the sweep number, limited by the number of
        ' sweeps on the other side. Sweep 3 on a curve with 2 negative sweep starts becomes
        ' max(-3, -2) = -2.
        If nudSweep.Value > 0 Then
            nudSweep.Value = Math.Max(-nudSweep.Value, -My.Forms.Main.activeXYplot().CurveList(My.Forms.Main.ActiveTab().ActiveCursor.curveIDX).negSweepStartIdx.Count)
        Else
            nudSweep.Value = Math.Min(-nudSweep.Value, My.Forms.Main.activeXYplot().CurveList(My.Forms.Main.ActiveTab().ActiveCursor.curveIDX).posSweepStartIdx.Count)
        End If
    End Sub

End Class
