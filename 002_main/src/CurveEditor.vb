''' <summary>
''' Lets the user edit the sample points of the curve picked in GraphProp.lbxCurves on the active XY
''' plot, and apply bulk transforms to them. Each handler fetches that curve through
''' Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex) and changes its data array and
''' samples count in place. It then rebuilds the list box with updateDataList and refreshes control
''' states with updateDataButtons. Load takes a snapshot into origData and origSamples so Discard
''' can restore the curve, while OK recalculates the curve properties and redraws. The bulk tools
''' apply a gain and offset, shift X so a chosen level crossing lands on a target, or rescale Y so
''' that two X points hit two Y targets.
''' </summary>
Public Class CurveEditor

    ''' <summary>
    ''' Snapshot of the curve's points, taken in CurveEditor_Load and written back by
    ''' btnDiscard_Click.
    ''' </summary>
    Private origData() As DblPoint

    ''' <summary>
    ''' Sample count at load time; Discard restores it along with origData.
    ''' </summary>
    Private origSamples As Integer

    Private Sub lbxData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxData.SelectedIndexChanged

        ' Shows a 1-based position, so with nothing selected (index -1) the label reads 0.
        lblNumber.Text = (lbxData.SelectedIndex + 1).ToString

        If lbxData.SelectedIndex >= 0 Then
            With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
                txtX.Text = (.data(lbxData.SelectedIndex).x).ToString(parseformat)
                txtY.Text = (.data(lbxData.SelectedIndex).y).ToString(parseformat)
            End With
        End If

        updateDataButtons()

    End Sub

    ''' <summary>
    ''' Writes only after both X and Y parse, so a bad Y leaves the point unchanged even when X was
    ''' valid.
    ''' </summary>
    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click
        ' assign values to graph

        Dim index As Integer
        Dim x, y As Double

        If lbxData.SelectedIndex < 0 Then Return

        index = lbxData.SelectedIndex

        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
            ' parse number values
            If parseEng(txtX.Text, x) Then
                txtX.BackColor = Color.White
            Else
                ' A yellow background marks the field that failed to parse.
                txtX.BackColor = Color.LightYellow : Exit Sub
            End If
            If parseEng(txtY.Text, y) Then
                txtY.BackColor = Color.White
            Else
                txtY.BackColor = Color.LightYellow : Exit Sub
            End If

            .data(index).x = x
            .data(index).y = y
        End With

        updateDataList()

        ' The list rebuild clears the selection, so it is set again here, clamped to the last row.
        lbxData.SelectedIndex = Math.Min(index, lbxData.Items.Count - 1)

    End Sub

    Private Sub CurveEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim formPos As New Point
        Dim screenSizeX, screenSizeY As Integer

        formPos.X = MousePosition.X
        formPos.Y = MousePosition.Y
        ' Centres the form on the mouse horizontally and puts its top just above the pointer; for
        ' example, mouse (500,300) and width 400 give (300,292) before clamping.
        formPos.X = formPos.X - CInt(Me.Width / 2)
        formPos.Y = formPos.Y - 8

        screenSizeX = Screen.PrimaryScreen.Bounds.Width
        screenSizeY = Screen.PrimaryScreen.Bounds.Height

        formPos.X = Math.Max(0, formPos.X)
        formPos.Y = Math.Max(0, formPos.Y)

        ' Clamps the form to the primary screen; the lower bound of 0 is applied first, so a form
        ' wider than the screen ends up at a negative X.
        formPos.X = Math.Min(screenSizeX - Me.Width, formPos.X)
        formPos.Y = Math.Min(screenSizeY - Me.Height, formPos.Y)

        Me.Location = formPos

        updateDataList()

        txtX.Clear()
        txtY.Clear()

        If lbxData.SelectedIndex >= 0 Then lbxData.SelectedIndex = 1

        updateDataButtons()

        ' store original data
        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

            origSamples = .samples
            ' ReDim with upper bound origSamples gives origSamples+1 elements, one more than the
            ' loop below fills.
            ReDim origData(origSamples)

            For i = 0 To origSamples - 1
                origData(i) = .data(i)
            Next
        End With


    End Sub

    Private Sub updateDataList()

        Dim index As Integer

        lbxData.BeginUpdate()

        ' Clearing the items drops the selection. The editing buttons set SelectedIndex again
        ' afterwards; the scaling buttons leave nothing selected.
        lbxData.Items.Clear()

        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

            For index = 0 To .samples - 1
                ' Each row shows the 1-based number, X and Y separated by tabs, in six-digit
                ' exponent format.
                lbxData.Items.Add((index + 1).ToString & ControlChars.Tab & .data(index).x.ToString("e6", parseformat) & ControlChars.Tab & .data(index).y.ToString("e6", parseformat))
            Next index
        End With

        lbxData.EndUpdate()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' delete current selected data item

        Dim index, i As Integer

        If lbxData.SelectedIndex < 0 Then Exit Sub

        If Options.ckbAskBeforeDeleteSample.Checked AndAlso MessageBox.Show("Do you want to delete the selected sample?", "Delete Sample", MessageBoxButtons.OKCancel) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        index = lbxData.SelectedIndex

        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
            ' Shifts later points down one slot over the removed one. For 5 samples and index 2,
            ' data(2)=data(3) and data(3)=data(4), then samples becomes 4; the array keeps its
            ' length.
            For i = index To .samples - 2
                .data(i) = .data(i + 1)
            Next
            .samples -= 1
        End With

        updateDataList()

        ' Keeps the same row selected, or the new last row when the final point was deleted (index
        ' 4 of 5 becomes 3).
        lbxData.SelectedIndex = Math.Min(index, lbxData.Items.Count - 1)
        updateDataButtons()

        Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex).CalcDataProperties()

    End Sub

    Public Sub updateDataButtons()
        Dim index As Integer
        Dim sel As Boolean
        Dim c As curve

        sel = False

        ' The per-point controls need a selection, while the bulk tools depend only on the item
        ' count: gain/offset needs at least one point, and X-match and normalize need two.
        If lbxData.SelectedIndex >= 0 Then sel = True

        btnAssign.Enabled = sel
        btnDelete.Enabled = sel
        txtX.Enabled = sel
        txtY.Enabled = sel

        btnGainOffset.Enabled = lbxData.Items.Count > 0
        btnXmatch.Enabled = lbxData.Items.Count > 1
        btnNormalize.Enabled = lbxData.Items.Count > 1

        index = lbxData.SelectedIndex
        c = Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
        btnUp.Enabled = (index > 0)
        ' Down needs a selected point with a following sample inside the samples count.
        btnDown.Enabled = (index < c.samples - 1) And (index >= 0)

    End Sub

    ''' <summary>
    ''' Inserts a zero point right after the selected one; with no selection the index is -1, so the
    ''' point goes in at position 0.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim index As Integer
        Dim c As curve

        index = lbxData.SelectedIndex
        c = Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

        ' The array grows only when it is full; ReDim to upper bound samples+1 leaves room for one
        ' more spare slot.
        If c.samples + 1 > c.data.Length Then ReDim Preserve c.data(c.samples + 1)
        c.samples += 1

        ' Moves points upward from the end to open slot index+1. With 3 samples and index 1,
        ' samples becomes 4 and data(3)=data(2), freeing slot 2.
        For i = c.samples - 1 To index + 2 Step -1
            c.data(i) = c.data(i - 1)
        Next

        c.data(index + 1).x = 0.0
        c.data(index + 1).y = 0.0

        updateDataList()

        lbxData.SelectedIndex = index + 1

        updateDataButtons()

        Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex).CalcDataProperties()

    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        Dim index As Integer
        Dim c As curve
        Dim d As DblPoint

        index = lbxData.SelectedIndex

        If index < 1 Then Exit Sub

        c = Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

        ' Swaps the point with the one before it; the selection follows the moved point.
        d = c.data(index - 1)
        c.data(index - 1) = c.data(index)
        c.data(index) = d

        updateDataList()

        lbxData.SelectedIndex = index - 1
        updateDataButtons()

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim index As Integer
        Dim c As curve
        Dim d As DblPoint

        index = lbxData.SelectedIndex
        c = Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

        ' This bound is checked against the array length rather than samples, while
        ' updateDataButtons limits the button by samples.
        If index < 0 Or index >= c.data.Length - 1 Then Exit Sub

        d = c.data(index + 1)
        c.data(index + 1) = c.data(index)
        c.data(index) = d

        updateDataList()

        lbxData.SelectedIndex = index + 1
        updateDataButtons()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex).CalcDataProperties()
        ' The options checkbox decides only the first flag passed to RedrawSynchActiveXY.
        If Options.ckbAutoCurveEditing.Checked Then
            Main.RedrawSynchActiveXY(True, True, False, False)
        Else
            Main.RedrawSynchActiveXY(False, True, False, False)
        End If

        GraphProp.getGraphParameters()
        Me.Close()
    End Sub

    Private Sub btnDiscard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscard.Click

        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
            .samples = origSamples
            ' Rebuilds the array at the snapshot's size and copies origData back, including its
            ' extra last element.
            ReDim .data(origSamples)
            For i = 0 To origSamples
                .data(i) = origData(i)
            Next
            .CalcDataProperties()
        End With

        Me.Close()

    End Sub

    Private Sub btnGainOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGainOffset.Click

        ' Resets the dialog to the identity transform (gain 1, offset 0) each time it opens.
        GainOffset.txtXgain.Text = "1.0"
        GainOffset.txtYoffset.Text = "0.0"
        GainOffset.txtYgain.Text = "1.0"
        GainOffset.txtXoffset.Text = "0.0"

        Dim gx, ox, gy, oy As Double
        Dim tmp As Integer

        If GainOffset.ShowDialog = DialogResult.OK Then
            If Not parseEng(GainOffset.txtXgain.Text, gx) Then
                MsgBox("X Gain value inalid!") : Exit Sub
            End If
            If Not parseEng(GainOffset.txtXoffset.Text, ox) Then
                MsgBox("X offset value inalid!") : Exit Sub
            End If
            If Not parseEng(GainOffset.txtYgain.Text, gy) Then
                MsgBox("Y Gain value inalid!") : Exit Sub
            End If
            If Not parseEng(GainOffset.txtYoffset.Text, oy) Then
                MsgBox("Y Offset value inalid!") : Exit Sub
            End If

            With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)
                For tmp = 0 To .samples - 1
                    ' Each coordinate is scaled first and then offset, so x' = gx*x + ox; gain 2
                    ' and offset 1 turn 3 into 7.
                    .data(tmp).x *= gx
                    .data(tmp).x += ox
                    .data(tmp).y *= gy
                    .data(tmp).y += oy
                Next
            End With

            updateDataList()

        End If

    End Sub

    Private Sub btnXmatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXmatch.Click

        Dim nCross, i, crossNumber As Integer
        Dim x1, x2, y1, y2, xp As Double
        Dim xt, yt As Double

        Xmatch.cmbCrossingNumber.Text = "1"
        Xmatch.txtYValue.Text = "0.0"
        Xmatch.txtXvalue.Text = "0.0"

        If Xmatch.ShowDialog = DialogResult.OK Then

            nCross = 0

            ' CInt raises an exception on non-numeric text, which is caught here and reported.
            Try
                crossNumber = CInt(Xmatch.cmbCrossingNumber.Text)
            Catch ex As Exception
                MsgBox("Number of crossing has to be an integer number!")
                Exit Sub
            End Try

            If Not parseEng(Xmatch.txtXvalue.Text, xt) Then
                MsgBox("X target value inalid!") : Exit Sub
            End If
            If Not parseEng(Xmatch.txtYValue.Text, yt) Then
                MsgBox("X target value inalid!") : Exit Sub
            End If

            With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

                If .samples < 2 Then
                    MsgBox("Not enough samples to perform this operation!")
                    Exit Sub
                End If

                If crossNumber < 1 Then
                    MsgBox("Number of crossing has to be >=1!")
                    Exit Sub
                End If

                ' Counts sign changes of (y - yt) between consecutive samples. The product must be
                ' strictly negative, so a sample lying exactly on yt does not count as a crossing.
                ' The loop stops at the requested crossing, leaving x1..y2 holding that segment's
                ' ends.
                i = 1
                Do
                    x1 = .data(i - 1).x
                    y1 = .data(i - 1).y
                    x2 = .data(i).x
                    y2 = .data(i).y
                    If (y1 - yt) * (y2 - yt) < 0 Then nCross += 1
                    i += 1
                Loop While (nCross < crossNumber) And (i < .samples)

                If nCross < crossNumber Then
                    MsgBox("Crossing number " & crossNumber.ToString & " not found!")
                    Exit Sub
                End If

                ' Linear interpolation of where the segment meets yt. For (1,-1) to (3,1) with yt
                ' 0, xp = 1 + 2*1/2 = 2.
                xp = x1 + (x2 - x1) * (yt - y1) / (y2 - y1)

                ' Shifts every X by the same amount so the crossing lands on xt; with xp 2 and xt
                ' 10, all points move by +8.
                For i = 0 To .samples - 1
                    .data(i).x += (xt - xp)
                Next i

                updateDataList()

            End With

        End If

    End Sub

    Private Sub btnNormalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormalize.Click

        Dim x1, x2, yx1, yx2, g, o, xt1, xt2 As Double
        Dim i As Integer

        With Main.activeXYplot().CurveList(GraphProp.lbxCurves.SelectedIndex)

            If .samples < 1 Then Exit Sub

            ' Preloads the first and last X in axis units with suffix and unit. The text is read
            ' back by parseEng below; the space keeps a unit letter such as "m" or "A" from being
            ' read as a prefix.
            Normalize.txtXpoint1.Text = (.data(0).x / Main.activeXYplot().AxisScaleX).ToString(parseformat) & _
                                         Main.activeXYplot().Xsuffix & " " & Main.activeXYplot().Xunit
            Normalize.txtXpoint2.Text = (.data(.samples - 1).x / Main.activeXYplot().AxisScaleX).ToString(parseformat) & _
                                         Main.activeXYplot().Xsuffix & " " & Main.activeXYplot().Xunit
            Normalize.cmbYtarget1.Text = "0.0"
            Normalize.cmbYtarget2.Text = "1.0"

            If Not (Normalize.ShowDialog = DialogResult.OK) Then Exit Sub

            If Not parseEng(Normalize.txtXpoint1.Text, x1) Then
                MsgBox("X-Point 1 value inalid!") : Exit Sub
            End If
            If Not parseEng(Normalize.cmbYtarget1.Text, xt1) Then
                MsgBox("Y-Target 1 value inalid!") : Exit Sub
            End If
            If Not parseEng(Normalize.txtXpoint2.Text, x2) Then
                MsgBox("X-Point 2 value inalid!") : Exit Sub
            End If
            If Not parseEng(Normalize.cmbYtarget2.Text, xt2) Then
                MsgBox("Y-Target 2 value inalid!") : Exit Sub
            End If

            ' The curve properties are recalculated on the current data before YofX is sampled at
            ' the two X points.
            .CalcDataProperties()
            yx1 = .YofX(x1)
            yx2 = .YofX(x2)

            ' xt1 and xt2 hold the two Y targets. The gain and offset map yx1 to xt1 and yx2 to
            ' xt2. For yx1 2, yx2 6 and targets 0 and 1, g = -1/-4 = 0.25 and o = -0.5, so 2 maps
            ' to 0 and 6 maps to 1.
            g = (xt1 - xt2) / (yx1 - yx2)
            o = xt1 - g * yx1

            For i = 0 To .samples - 1
                .data(i).y *= g
                .data(i).y += o
            Next

        End With

        ' The list is rebuilt after every path that reaches here, including when fewer than two
        ' points matched nothing.
        updateDataList()

    End Sub

End Class
