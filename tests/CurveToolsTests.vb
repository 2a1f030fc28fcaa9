Imports main

' Curve tools and loading dialogs, reached from the Graph Properties curve-list menu.
Public Class CurveToolsTests

    ' The curve editor on curve k of a fresh graph, opened by the "Edit Samples" menu entry.
    Private Shared Sub EditSamples(ByVal k As Integer, ByVal ParamArray steps As Func(Of Boolean)())
        ' Each call opens a new window with three curves, so edits in one test never see those of
        ' another.
        Dim gp As GraphProp = GraphPropTests.Open()
        ' Clearing to -1 first makes the SelectedIndexChanged handler run even when k is already
        ' selected.
        gp.lbxCurves.SelectedIndex = -1
        gp.lbxCurves.SelectedIndex = k
        ' Each step returns False while the form it needs is not open yet, and True once it has
        ' acted.
        Drive(Sub() gp.ctmCurvesEdit.PerformClick(), DialogResult.OK, steps)
    End Sub

    Private Shared Function Ed() As CurveEditor
        Return Find(Of CurveEditor)()
    End Function

    <Fact>
    Public Sub EditSamplesOpensEditorAssignAndDiscard()
        Dim count As Integer = -1
        EditSamples(1,
            Function()
                If Ed() Is Nothing Then Return False
                count = Ed().lbxData.Items.Count
                Ed().lbxData.SelectedIndex = 2
                ' "7k" is entered with an engineering prefix; the asserts below expect 7000.
                Ed().txtY.Text = "7k"
                Ed().btnAssign.PerformClick()
                Return True
            End Function,
            Function() Later(Ed(), Ed().btnOK))
        Assert.Equal(21, count)
        Assert.Equal(7000.0, Plot.CurveList(1).data(2).y, 6)
        ' The Y range of the curve is recomputed from the edited samples, so 7000 becomes its
        ' maximum.
        Assert.Equal(7000.0, Plot.CurveList(1).yrange.max, 6)
        ' Discard puts the samples back as they were when the editor opened.
        EditSamples(0,
            Function()
                If Ed() Is Nothing Then Return False
                Ed().lbxData.SelectedIndex = 0
                Ed().btnDelete.PerformClick()
                Ed().btnAdd.PerformClick()
                Return True
            End Function,
            Function() Later(Ed(), Ed().btnDiscard))
        ' One sample was deleted and one added, yet Discard brings back the 21 samples and their
        ' values.
        Assert.Equal(21, Plot.CurveList(0).samples)
        Assert.Equal(5.0, Plot.CurveList(0).data(5).y, 6)
    End Sub

    <Fact>
    Public Sub GainAndOffsetOnXAndY()
        EditSamples(0,
            Function()
                If Ed() Is Nothing Then Return False
                Ed().lbxData.SelectedIndex = 3
                ' Sample 3 is selected, but the expected values below show every sample is
                ' transformed, not only the selected one.
                Return Later(Ed(), Ed().btnGainOffset)
            End Function,
            Function()
                Dim g As GainOffset = Find(Of GainOffset)()
                If g Is Nothing Then Return False
                g.txtXgain.Text = "2" : g.txtXoffset.Text = "1" : g.txtYgain.Text = "3" : g.txtYoffset.Text = "-4"
                g.btnOK.PerformClick()
                Return True
            End Function,
            Function()
                If Ed() Is Nothing Then Return False
                ' The list was filled again and nothing is selected: Down does nothing.
                Ed().btnDown.PerformClick()
                Return Later(Ed(), Ed().btnOK)
            End Function)
        ' x = 5 -> 2*5+1, y = 5 -> 3*5-4
        Assert.Equal(11.0, Plot.CurveList(0).data(5).x, 6)
        Assert.Equal(11.0, Plot.CurveList(0).data(5).y, 6)
        ' The X range is recomputed after the change: the last x, 20, becomes 2*20 + 1 = 41.
        Assert.Equal(41.0, Plot.CurveList(0).xrange.max, 6)
    End Sub

    <Fact>
    Public Sub NormalizeMapsTheTwoPointsOntoTheTargets()
        EditSamples(0,
            Function() Ed() IsNot Nothing AndAlso Later(Ed(), Ed().btnNormalize),
            Function()
                Dim n As Normalize = Find(Of Normalize)()
                If n Is Nothing Then Return False
                ' X points come pre-filled with the first and last X (0 and 20).
                n.cmbYtarget1.Text = "1" : n.cmbYtarget2.Text = "3"
                n.btnOK.PerformClick()
                Return True
            End Function,
            Function() Ed() IsNot Nothing AndAlso Later(Ed(), Ed().btnOK))
        ' y = x maps 0 -> 1 and 20 -> 3, so y(10) = 2.
        Assert.Equal(1.0, Plot.CurveList(0).data(0).y, 6)
        Assert.Equal(2.0, Plot.CurveList(0).data(10).y, 6)
        ' The mapping is linear: y = 1 + y_old * (3 - 1) / 20, so 20 maps to 3.
        Assert.Equal(3.0, Plot.CurveList(0).data(20).y, 6)
    End Sub

    <Fact>
    Public Sub XMatchShiftsTheCrossingOntoTheTarget()
        EditSamples(0,
            Function() Ed() IsNot Nothing AndAlso Later(Ed(), Ed().btnXmatch),
            Function()
                Dim x As Xmatch = Find(Of Xmatch)()
                If x Is Nothing Then Return False
                ' Crossing 1 of the level 3.5 is moved onto x = 10.
                x.cmbCrossingNumber.Text = "1" : x.txtYValue.Text = "3.5" : x.txtXvalue.Text = "10"
                x.btnOK.PerformClick()
                Return True
            End Function,
            Function() Ed() IsNot Nothing AndAlso Later(Ed(), Ed().btnOK))
        ' y = x crosses 3.5 at x = 3.5; every X moves by +6.5.
        Assert.Equal(6.5, Plot.CurveList(0).data(0).x, 6)
        ' The shift is applied to every sample: 20 + 6.5 = 26.5.
        Assert.Equal(26.5, Plot.CurveList(0).data(20).x, 6)
    End Sub

    <Fact>
    Public Sub StatisticsOfTheSelectedCurve()
        ' Two curves are loaded; list entry 1 is the second one, whose samples are y = 0..20.
        Dim gp As GraphProp = GraphPropTests.Open(2)
        gp.lbxCurves.SelectedIndex = -1
        gp.lbxCurves.SelectedIndex = 1
        ' The texts are copied while the dialog is still open, because the asserts run only after
        ' it has closed.
        Dim s As New Dictionary(Of String, String)
        Drive(Sub() gp.ctmCurvesStatistics.PerformClick(), DialogResult.OK,
            Function()
                Dim cs As CurveStatistics = Find(Of CurveStatistics)()
                If cs Is Nothing Then Return False
                ' Engineering notation is turned off before the values are read; parseEng still
                ' reads the plain numbers below.
                cs.ckbEng.Checked = False
                For Each tb As TextBox In {cs.txtName, cs.txtSampleCount, cs.txtYmin, cs.txtYmax, cs.txtYmean, cs.txtYRMS, cs.txtYstdv, cs.txtYPAR, cs.txtSweeps}
                    s(tb.Name) = tb.Text
                Next
                cs.btnOk.PerformClick()
                Return True
            End Function)
        Dim v As Double
        ' y = 0..20: mean 10, RMS sqrt(2870/21), sample std dev sqrt(770/20).
        Assert.Equal(Plot.CurveList(1).title, s("txtName"))
        Assert.Equal("21", s("txtSampleCount"))
        Assert.True(Global.main.IO.parseEng(s("txtYmean"), v)) : Assert.Equal(10.0, v, 0.0001)
        ' The sum of i² for i = 0..20 is 2870, so RMS = sqrt(2870/21) ≈ 11.69.
        Assert.True(Global.main.IO.parseEng(s("txtYRMS"), v)) : Assert.Equal(Math.Sqrt(2870 / 21), v, 0.0001)
        ' The squared deviations from 10 sum to 770, divided by n - 1 = 20.
        Assert.True(Global.main.IO.parseEng(s("txtYstdv"), v)) : Assert.Equal(Math.Sqrt(770 / 20), v, 0.0001)
        ' Peak-to-average ratio is the maximum over RMS: 20 / 11.69 ≈ 1.711.
        Assert.True(Global.main.IO.parseEng(s("txtYPAR"), v)) : Assert.Equal(20 / Math.Sqrt(2870 / 21), v, 0.0001)
        ' x rises from start to end, so the curve has one positive sweep.
        Assert.Equal("1 Positive", s("txtSweeps"))
    End Sub

    <Fact>
    Public Sub AdvancedLoadChoosesColumnsAndReportsBadFile()
        Dim gp As GraphProp = GraphPropTests.Open(1)
        Dim f As String = Data("three.txt", 4)
        Dim shown As List(Of String) = Drive(Sub() gp.ctmCurvesLoadSelectCol.PerformClick(), DialogResult.OK,
            Function()
                Dim a As AdvancedLoadCurve = Find(Of AdvancedLoadCurve)()
                If a Is Nothing Then Return False
                a.txtFileName.Text = f
                a.nudXcolumn.Value = 1 : a.nudYcolumn.Value = 3
                a.txtTitle.Text = "third"
                ' The first load uses a valid file with X column 1 and Y column 3.
                a.btnLoad.PerformClick()
                ' The second load names a file that does not exist; its error text is caught in
                ' shown.
                a.txtFileName.Text = f & ".missing"
                Return Later(a, a.btnLoad)
            End Function,
            Function()
                Dim a As AdvancedLoadCurve = Find(Of AdvancedLoadCurve)()
                Return a IsNot Nothing AndAlso Later(a, a.btnClose)
            End Function)
        ' Only the valid load added a curve; the failed one added none.
        Assert.Equal(2, Plot.CurveList.Count)
        Assert.Equal("third", Plot.CurveList(1).title)
        Assert.Equal(3, Plot.CurveList(1).ycolumn)
        ' At sample 5, column 3 of this file holds 10.
        Assert.Equal(10.0, Plot.CurveList(1).data(5).y, 6)
        Assert.Equal(2, gp.lbxCurves.Items.Count)
        ' The new curve appears in the dialog's list and is selected there.
        Assert.Equal(1, gp.lbxCurves.SelectedIndex)
        Assert.Contains(shown, Function(x) x.Contains("Unable to open file"))
    End Sub

    <Fact>
    Public Sub LoadMultipleLoadsEachYColumnIncludingColumnZero()
        Dim gp As GraphProp = GraphPropTests.Open(1)
        Opt.ckbUseCurveHeaders.Checked = True
        ' Header names t, a, b and c go with columns 1..4 because curve headers are switched on
        ' above.
        Dim f As String = Data("multi.txt", 4, header:="names: t a b c")
        Dim shown As List(Of String) = Drive(Sub() gp.ctmCurvesLoadMultiCol.PerformClick(), DialogResult.OK,
            Function()
                Dim lm As LoadMultiple = Find(Of LoadMultiple)()
                If lm Is Nothing Then Return False
                lm.txtFileName.Text = f
                ' A single column number is refused with a message and loads nothing.
                lm.txtColumns.Text = "1"
                Return Later(lm, lm.btnLoad)
            End Function,
            Function()
                Dim lm As LoadMultiple = Find(Of LoadMultiple)()
                If lm Is Nothing Then Return False
                ' X is column 1; Y columns 3 and 0 give two curves.
                lm.txtColumns.Text = "1, 3, 0"
                Return Later(lm, lm.btnLoad)
            End Function)
        Assert.Contains(shown, Function(x) x.Contains("At least two columns"))
        Assert.Equal(3, Plot.CurveList.Count)
        ' Column 3 takes its header name b.
        Assert.Equal("b", Plot.CurveList(1).title)
        ' Column 0 has no header name, so the title is built from the file name and the column
        ' pair.
        Assert.Equal("multi_1:0", Plot.CurveList(2).title)
        Assert.Equal(21, Plot.CurveList(2).samples)
        Assert.Equal(3, gp.lbxCurves.Items.Count)
    End Sub

End Class
