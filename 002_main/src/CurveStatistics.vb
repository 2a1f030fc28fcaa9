Public Class CurveStatistics

#Region "Event handlers"
    ' -----------
    ' Dealing with a click on the OK button
    ' -----------
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    ' --------------------------
    ' Dealing with keypresses on the form 
    ' --------------------------
    Private Sub CurveStatistics_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ' --------------------------
    ' Dealing with the form load event
    ' --------------------------
    Private Sub CurveStatistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' get the location of the mouse
        Dim pt As New Point

        pt.X = Control.MousePosition.X
        pt.Y = Control.MousePosition.Y

        ' correct the position to the top left corner
        pt.X -= CInt(Me.Width / 2)
        pt.Y -= 8

        ' a fudge factor to allow for the window header
        Dim xdisplay, ydisplay As Integer

        ' Only the primary screen's bounds are used, so a cursor on another monitor still places
        ' the dialog on the primary one.
        xdisplay = Screen.PrimaryScreen.Bounds.Width
        ydisplay = Screen.PrimaryScreen.Bounds.Height

        ' Modify the pt position to not allow the dialog to be out of screen
        pt.X = Math.Max(0, pt.X)
        pt.Y = Math.Max(0, pt.Y)

        ' The upper bound is applied after the lower one, so a form larger than the screen ends up
        ' at a negative position.
        pt.X = Math.Min(xdisplay - Me.Width, pt.X)
        pt.Y = Math.Min(ydisplay - Me.Height, pt.Y)

        ' Set the display position
        Me.Location = pt

        ' Calculate the data and display it
        calculateData()

        ' set the reasonable defaults
        If cmbDigits.SelectedIndex = -1 Then
            ' Setting the index here raises SelectedIndexChanged, which runs calculateData again
            ' with 6 digits; the earlier call ran with no selection and used 12.
            cmbDigits.SelectedIndex = 2
        End If

    End Sub

    Private Sub calculateData()
        ' get the minimum number of sig figs
        Dim sigfig As Integer

        ' Indexes follow the combo items "1", "3", "6", "9", "12". An index of -1 (nothing
        ' selected yet) falls to Case Else and gets 12.
        Select Case Me.cmbDigits.SelectedIndex
            Case 0
                sigfig = 1
            Case 1
                sigfig = 3
            Case 2
                sigfig = 6
            Case 3
                sigfig = 9
            Case Else
                sigfig = 12
        End Select


        ' Data variables
        Dim curveData As curve = GraphProp.StatCurve
        Dim loop1 As Integer
        Dim YMean, YRMS, YStDev, YPAR As Double

        ' sweep counts - show this as a more natural thing for scientists
        With curveData
            If .negSweepStartIdx.Count = 0 And .posSweepStartIdx.Count = 0 Then
                Me.txtSweeps.Text = "None"
            ElseIf .negSweepStartIdx.Count = 0 Then
                Me.txtSweeps.Text = "1 Positive"
            ElseIf .posSweepStartIdx.Count = 0 Then
                Me.txtSweeps.Text = "1 Negative"
            Else
                ' there are some of both
                If .posSweepStartIdx(0) < .negSweepStartIdx(0) Then
                    ' pos then neg
                    Me.txtSweeps.Text = .posSweepStartIdx.Count.ToString & " Pos, " & _
                            .negSweepStartIdx.Count.ToString & " Neg"
                Else
                    ' neg then pos
                    Me.txtSweeps.Text = .negSweepStartIdx.Count.ToString & " Neg, " & _
                            .posSweepStartIdx.Count.ToString & " Pos"
                End If
            End If

            ' Display the data
            If Me.ckbEng.Checked Then
                ' eng format
                me.txtSampleCount.Text = _
                        Main.activeXYplot.double2eng(.samples, sigfig)
                Me.txtXmin.Text = _
                        Main.activeXYplot.double2eng(.xrange.min, sigfig)
                Me.txtXmax.Text = _
                        Main.activeXYplot.double2eng(.xrange.max, sigfig)
                Me.txtYmin.Text = _
                        Main.activeXYplot.double2eng(.yrange.min, sigfig)
                Me.txtYmax.Text = _
                        Main.activeXYplot.double2eng(.yrange.max, sigfig)

            Else
                ' full scientific format
                txtSampleCount.Text = .samples.ToString
                txtXmin.Text = _
                        CursorProp.ScientificString(.xrange.min, sigfig)
                txtXmax.Text = _
                        CursorProp.ScientificString(.xrange.max, sigfig)
                txtYmin.Text = _
                        CursorProp.ScientificString(.yrange.min, sigfig)
                txtYmax.Text = _
                        CursorProp.ScientificString(.yrange.max, sigfig)
            End If

            ' Calculate the mean etc
            ' y stuff
            If .samples > 0 Then
                YMean = 0
                YRMS = 0
                For loop1 = 0 To .samples - 1
                    YMean += .data(loop1).y
                    YRMS += .data(loop1).y * .data(loop1).y
                Next
                ' Both are divided by N. For Y = 1, -1: mean 0, RMS 1.
                YMean /= .samples
                YRMS = Math.Sqrt(YRMS / .samples)

                ' display mean and RMS
                If Me.ckbEng.Checked Then
                    Me.txtYmean.Text = _
                            Main.activeXYplot.double2eng(YMean, sigfig)
                    Me.txtYRMS.Text = _
                    Main.activeXYplot.double2eng(YRMS, sigfig)
                Else
                    Me.txtYmean.Text = _
                            CursorProp.ScientificString(YMean, sigfig)
                    Me.txtYRMS.Text = _
                    CursorProp.ScientificString(YRMS, sigfig)
                End If
            Else
                ' no samples at all
                Me.txtYmean.Text = ""
                Me.txtYRMS.Text = ""
            End If

            ' YMean is always set here, because more than one sample also passes the check above.
            If .samples > 1 Then
                YStDev = 0
                For loop1 = 0 To .samples - 1
                    YStDev += (.data(loop1).y - YMean) * _
                            (.data(loop1).y - YMean)
                Next
                ' Sample standard deviation divides by N-1, which is why at least two samples are
                ' needed. For Y = 1, 2, 3: mean 2, squared deviations sum to 2, 2/2 = 1, so it
                ' shows 1.
                YStDev = Math.Sqrt(YStDev / (.samples - 1))
                ' The peak comes from yrange, not from scanning data. For yrange -2..1 and RMS 1
                ' the ratio is 2. When every Y is 0, RMS is 0 and this is 0/0, giving NaN.
                YPAR = Math.Max( _
                        Math.Abs(.yrange.min), _
                        Math.Abs(.yrange.max)) _
                        / YRMS

                ' display the values
                If Me.ckbEng.Checked Then
                    Me.txtYstdv.Text = _
                            Main.activeXYplot.double2eng(YStDev, sigfig)
                    Me.txtYPAR.Text = _
                         Main.activeXYplot.double2eng(YPAR, sigfig)
                Else
                    Me.txtYstdv.Text = _
                            CursorProp.ScientificString(YStDev, sigfig)
                    Me.txtYPAR.Text = _
                        CursorProp.ScientificString(YPAR, sigfig)
                End If
            Else
                ' not enough samples to do the calculation
                Me.txtYstdv.Text = ""
                Me.txtYPAR.Text = ""
            End If

            ' Display the curve name
            Me.txtName.Text = .title

        End With

        ' by default - select nothing in the name box
        Me.txtName.Select(0, 0)

        ' set the focus on the OK button
        Me.btnOk.Focus()

    End Sub

    Private Sub ckbEng_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbEng.CheckedChanged

        ' Changing the format recomputes all statistics, not just the text.
        calculateData()

    End Sub

#End Region

    Private Sub cmbDigits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDigits.SelectedIndexChanged

        calculateData()

    End Sub
End Class
