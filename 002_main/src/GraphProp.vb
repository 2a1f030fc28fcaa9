' Loads the active XY plot's graph and curve settings into this properties dialog and writes the
' user's edits back to the plot. getCurveParameters merges every selected curve through a
' CurveCompare and shows a value only where its Common flag is set, leaving mixed values blank or
' indeterminate. The curve handlers below write each change at once to all selected curves, and
' SaveGraphParameters checks the graph-level text fields and writes them in one pass. The shared
' suppressEvents flag must be set while controls are being filled, or every assignment would fire
' a handler that writes the half-loaded values back into the curves.
Imports System.IO

Partial Public Class GraphProp
    Inherits Form

    ''' <summary>
    ''' Fills the curve controls from the selection and then sets which controls and menu items are
    ''' enabled. Callers should set suppressEvents first, as lbxCurves_SelectedIndexChanged does,
    ''' because each SelectedIndex, Checked or Text assignment here raises the matching change
    ''' handler.
    ''' </summary>
    Friend Sub getCurveParameters()
        'Display curve parameters
        Dim en As Boolean = False
        ' A SelectedIndex of at least 0 means at least one curve is selected. With no selection en
        ' stays False, so every selection-dependent control below is disabled.
        If lbxCurves.SelectedIndex >= 0 Then
            Dim c As Curve
            Dim ccomp As New CurveCompare
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                c = Main.activeXYplot.CurveList(lbxCurves.SelectedIndices(i))
                ' The first selected curve goes to MainCurveInCompare and every later one to
                ' initializeCurveCompare. The Common flags read below come from the filled ccomp.
                If i = 0 Then
                    'First Curve
                    MainCurveInCompare(c, ccomp)
                Else
                    initializeCurveCompare(c, ccomp)
                End If
            Next
            ' en records that a selection exists. It drives the Enabled pass after the With block.
            en = True
            With ccomp
                ' Each property follows the same rule: when ccomp reports it as common, its value
                ' is shown, otherwise the control is cleared so that no single curve's value is
                ' implied for the whole selection.
                If .Commontitle Then
                    txtCurveTitle.Text = .title
                Else
                    txtCurveTitle.Text = ""
                End If
                If .Commonconnect Then
                    cmbConnect.SelectedIndex = .connect
                Else
                    cmbConnect.SelectedIndex = -1
                End If
                If .Commonvisible Then
                    ckbCurveVisible.Checked = .visible
                    uncheckbox(ckbCurveVisible)
                Else
                    ' Indeterminate is the mixed-state display. Because Checked reads True in that
                    ' state, a later toggle from it turns the setting off for all selected curves.
                    ckbCurveVisible.CheckState = CheckState.Indeterminate
                End If
                If .Commoninlegend Then
                    ckbShowCurveInLegend.Checked = .inLegend
                    uncheckbox(ckbShowCurveInLegend)
                Else
                    ckbShowCurveInLegend.CheckState = CheckState.Indeterminate
                End If
                If .Commonbacktrace Then
                    ckbBacktrace.Checked = .backtrace
                    uncheckbox(ckbBacktrace)
                Else
                    ckbBacktrace.CheckState = CheckState.Indeterminate
                End If
                If .Commonforwardtrace Then
                    ckbForwardTrace.Checked = .forwardtrace
                    uncheckbox(ckbForwardTrace)
                Else
                    ckbForwardTrace.CheckState = CheckState.Indeterminate
                End If
                If .Commonverticaltrace Then
                    ckbVerticalTrace.Checked = .verticaltrace
                    uncheckbox(ckbVerticalTrace)
                Else
                    ckbVerticalTrace.CheckState = CheckState.Indeterminate
                End If
                If .Commonmarksize Then
                    ' Mark size and line width are numbers, not list positions, so they are placed
                    ' through Text rather than SelectedIndex.
                    cmbMarkSize.Text = .marksize.ToString
                Else
                    cmbMarkSize.SelectedIndex = -1
                End If
                If .Commonmarktype Then
                    cmbMarkType.SelectedIndex = .marktype
                Else
                    cmbMarkType.SelectedIndex = -1
                End If
                If .Commonmarkfreq Then
                    cmbMarkFreq.SelectedIndex = .markfreq
                Else
                    cmbMarkFreq.SelectedIndex = -1
                End If
                If .Commontranspmarker Then
                    ckbTransparentMarkers.Checked = .transpmarker
                    uncheckbox(ckbTransparentMarkers)
                Else
                    ckbTransparentMarkers.CheckState = CheckState.Indeterminate
                End If
                If .Commonclip Then
                    cmbClip.SelectedIndex = .clip
                Else
                    cmbClip.SelectedIndex = -1
                End If
                If .Commondrawpenwidth Then
                    cmbLineWidth.Text = .linewidth.ToString
                Else
                    cmbLineWidth.SelectedIndex = -1
                End If
                If .Commonlinecolorno Then
                    ' The colour wraps around the palette (ColorFromNo); linecolorno is used
                    ' directly as an index into cmbColor.
                    pbxColor.BackColor = Main.ColorFromNo(.linecolorno).color
                    cmbColor.SelectedIndex = .linecolorno
                Else
                    pbxColor.BackColor = Color.White
                    cmbColor.SelectedIndex = -1
                End If
                If .commondigidisplaytype Then
                    cmbDigitalDisplayType.SelectedIndex = .digiDisplayType
                Else
                    cmbDigitalDisplayType.SelectedIndex = -1
                End If
                If .Commondigithreshold Then
                    txtDigitalThreshold.Text = .digiThreshold.ToString
                Else
                    txtDigitalThreshold.Text = ""
                End If
                If .Commondatafile Then
                    ' With the relative-path option on, the data file is displayed relative to
                    ' Main.VPcurDir.
                    If Options.ckbRelPathCurves.Checked Then
                        txtCurveFile.Text = RelativePath(.datafile, Main.VPcurDir)
                    Else
                        txtCurveFile.Text = .datafile
                    End If
                Else
                    txtCurveFile.Text = ""
                End If
                If .Commonxcolumn Then
                    ' NumericUpDown.Value throws if the column lies outside the control's Minimum
                    ' to Maximum range. Mixed columns show 0 on a grey background.
                    nudXcolumn.Value = .xcolumn
                    nudXcolumn.BackColor = SystemColors.Window
                Else
                    nudXcolumn.Value = 0
                    nudXcolumn.BackColor = Color.Gray
                End If
                If .Commonycolumn Then
                    nudYcolumn.Value = .ycolumn
                    nudYcolumn.BackColor = SystemColors.Window
                Else
                    nudYcolumn.Value = 0
                    nudYcolumn.BackColor = Color.Gray
                End If
                ' Reload is offered only when ccomp's datafile is not empty.
                ctmCurvesReload.Enabled = (Not (.datafile = ""))
                ctmCurvesCopy.Enabled = True
            End With
        Else
            'No selection
            ctmCurvesReload.Enabled = False
            ctmCurvesCopy.Enabled = False
        End If
        ' Renaming, editing and statistics apply to one curve at a time, so they need exactly one
        ' selected item.
        txtCurveTitle.Enabled = en And lbxCurves.SelectedIndices.Count = 1
        cmbConnect.Enabled = en
        ckbCurveVisible.Enabled = en
        ckbBacktrace.Enabled = en
        ckbForwardTrace.Enabled = en
        ckbVerticalTrace.Enabled = en
        ckbShowCurveInLegend.Enabled = en
        ckbTransparentMarkers.Enabled = en
        cmbMarkSize.Enabled = en
        cmbMarkType.Enabled = en
        cmbMarkFreq.Enabled = en
        cmbClip.Enabled = en
        cmbLineWidth.Enabled = en
        cmbColor.Enabled = en
        pbxColor.Visible = en
        ctmCurvesDelete.Enabled = en
        ctmCurvesEdit.Enabled = en And lbxCurves.SelectedIndices.Count = 1
        ctmCurvesStatistics.Enabled = en And lbxCurves.SelectedIndices.Count = 1
        ctmCurvesSaveAs.Enabled = en
        txtCurveFile.Enabled = en
        nudXcolumn.Enabled = en
        nudYcolumn.Enabled = en
        ctmCurvesCopy.Enabled = en
        ctmCurvesCut.Enabled = en
        ' Paste after needs only copied curves. Paste before also needs an existing item to paste
        ' in front of.
        ctmCurvesPasteAfter.Enabled = Main.CopyCurves.Count > 0
        ctmCurvesPasteBefore.Enabled = Main.CopyCurves.Count > 0 And lbxCurves.Items.Count > 0

        ' This graph-type pass runs after the selection pass and overrides several of its results.
        ' On non-analog graphs, connection, mark frequency, clipping and the three trace boxes
        ' stay disabled even with a selection, and the two digital-display controls are enabled
        ' only for non-analog graphs that have a selection.
        Dim analog As Boolean = Main.activeXYplot.gType = GraphType.analog
        ckbVerticalYlabel.Enabled = analog
        cmbConnect.Enabled = analog
        If Not analog Then
            ' Non-analog graphs always show mark frequency "all". When called from
            ' lbxCurves_SelectedIndexChanged, suppressEvents is set, so this does not write
            ' to the curves.
            cmbMarkFreq.SelectedIndex = 0 'all
        End If
        cmbMarkFreq.Enabled = analog
        cmbClip.Enabled = analog
        ckbBacktrace.Enabled = analog
        ckbForwardTrace.Enabled = analog
        ckbVerticalTrace.Enabled = analog
        cmbDigitalDisplayType.Enabled = en And (Not analog)
        txtDigitalThreshold.Enabled = en And (Not analog)

        ' SelectedIndices is in ascending order, so its first and last entries bound the
        ' selection. For example, with 5 items and {1, 4} selected, Up is enabled because 1 > 0,
        ' and Down is disabled because 4 equals the last index 4.
        If lbxCurves.SelectedIndex >= 0 Then
            If lbxCurves.SelectedIndices(0) > 0 Then
                btnUpCurve.Enabled = True
            Else
                btnUpCurve.Enabled = False
            End If
            Dim smax As Integer = lbxCurves.SelectedIndices(lbxCurves.SelectedIndices.Count - 1)
            Dim cmax As Integer = lbxCurves.Items.Count - 1
            If smax < cmax Then
                btnDownCurve.Enabled = True
            Else
                btnDownCurve.Enabled = False
            End If
        Else
            btnUpCurve.Enabled = False
            btnDownCurve.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Owner-draws one list entry as a 6-pixel colour swatch in the curve's line colour, followed
    ''' by its title. The guards skip drawing when the index is negative, when there is no active
    ''' plot, or when the list holds more items than CurveList.
    ''' </summary>
    Private Sub lbxCurves_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbxCurves.DrawItem
        If e.Index < 0 Then Exit Sub
        If Main.activeXYplot Is Nothing Then Exit Sub
        If e.Index > Main.activeXYplot.CurveList.Count - 1 Then Exit Sub

        Dim text As String = lbxCurves.Items(e.Index).ToString()
        e.DrawBackground()
        Dim textBrush As Brush
        ' Hidden curves get dark grey text and a hollow swatch.
        Dim visible As Boolean = Main.activeXYplot.CurveList(e.Index).visible
        If visible Then
            textBrush = New SolidBrush(e.ForeColor)
        Else
            textBrush = New SolidBrush(Color.DarkGray)
        End If
        Dim colorBrush As Brush
        Dim colorpen As Pen
        colorBrush = New SolidBrush(Main.ColorFromNo(Main.activeXYplot.CurveList(e.Index).linecolorno).color)
        colorpen = New Pen(Main.ColorFromNo(Main.activeXYplot.CurveList(e.Index).linecolorno).color)
        colorpen.Width = 2.0F
        e.DrawBackground()
        Dim rect As Rectangle = New Rectangle
        rect.X = CInt(e.Bounds.X) + 6
        rect.Y = CInt(e.Bounds.Y)
        rect.Height = CInt(e.Bounds.Height)
        rect.Width = CInt(e.Bounds.Width - 6)
        e.Graphics.DrawString(text, lbxCurves.Font, textBrush, rect)
        Dim cbox As New Rectangle
        cbox.X = CInt(e.Bounds.X)
        cbox.Y = CInt(e.Bounds.Y)
        cbox.Height = CInt(e.Bounds.Height) - 1
        cbox.Width = 6
        e.Graphics.FillRectangle(colorBrush, cbox)
        ' The swatch is inset by 2 pixels on each side and filled white, leaving a coloured frame.
        ' For a 16-pixel row the swatch is 6×15, and the white box is 2×11 at (x+2, y+2).
        If Not visible Then
            cbox.X = cbox.X + 2
            cbox.Y = cbox.Y + 2
            cbox.Height = cbox.Height - 4
            cbox.Width = cbox.Width - 4
            e.Graphics.FillRectangle(Brushes.White, cbox)
        End If
        ' These brushes and the pen are created for each item, so they are disposed here.
        ' Brushes.White is a shared system brush and is left alone.
        textBrush.Dispose()
        colorBrush.Dispose()
        colorpen.Dispose()
    End Sub

    Private Sub lbxCurves_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lbxCurves.KeyPress
        ' While this flag is set, every character key is marked handled, so the list box does not
        ' act on typed keys.
        If suspressSchiftUpDownSelectAll Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Sizes each owner-drawn row to the text measured in the list font, rounded by CInt. The
    ''' DrawItem handler relies on these bounds for the row height.
    ''' </summary>
    Private Sub lbxCurves_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles lbxCurves.MeasureItem
        'Set item size when ownerdrawn (used by drawItem)
        Dim text As String = lbxCurves.Items(e.Index).ToString()
        Dim bounds As SizeF = e.Graphics.MeasureString(text, lbxCurves.Font)
        e.ItemHeight = CInt(bounds.Height)
        e.ItemWidth = CInt(bounds.Width)
    End Sub

    Private Sub lbxCurves_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxCurves.MouseDoubleClick
        ' Double-click toggles the visibility box. suppressEvents is not set here, so
        ' ckbCurveVisible_CheckedChanged writes the new state to all selected curves and redraws.
        If lbxCurves.SelectedIndex < 0 Then Exit Sub
        'Change curve visibility
        ckbCurveVisible.Checked = Not ckbCurveVisible.Checked
    End Sub

    Private Sub lbxCurves_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxCurves.SelectedIndexChanged
        'show curve parameters
        suppressEvents = True
        getCurveParameters()
        suppressEvents = False
    End Sub

    ''' <summary>
    ''' Fills the graph-level controls from the active plot. Numbers are shown with engineering
    ''' prefixes when EnablePrefix is set, otherwise in scientific form. The Y-axis fields are
    ''' filled only for analog graphs.
    ''' </summary>
    Friend Sub getGraphParameters()
        'Display plot parameters
        If Main.activeXYplot Is Nothing Then Exit Sub
        Dim xyplot As XYplot = Main.activeXYplot

        cmbGraphType.SelectedIndex = xyplot.gType
        txtGraphTitle.Text = Main.ActiveTab.Text
        txtHeadline.Text = xyplot.Headline

        Dim analog As Boolean = xyplot.gType = GraphType.analog
        txtYlabel.Enabled = analog
        txtYunit.Enabled = analog
        ckbLogX.Enabled = analog
        ckbLogY.Enabled = analog
        txtYmin.Enabled = analog
        txtYmax.Enabled = analog
        cmbYaxisScale.Enabled = analog

        nudLegendColumns.Value = xyplot.LegendColumns
        ' LegendPosition is stored 1-based and the combo box is 0-based, so position 1 shows as
        ' index 0. SaveGraphParameters adds the 1 back.
        cmbLegendPosition.SelectedIndex = xyplot.LegendPosition - 1

        If xyplot.gType = GraphType.analog Then
            txtYlabel.Text = xyplot.YLabel
            txtYunit.Text = xyplot.Yunit
            ckbLogX.Checked = xyplot.LogX
            ckbLogY.Checked = xyplot.LogY
            If xyplot.EnablePrefix Then
                txtYmin.Text = xyplot.double2eng(xyplot.Yrange.min)
                txtYmax.Text = xyplot.double2eng(xyplot.Yrange.max)
            Else
                txtYmin.Text = xyplot.double2sci(xyplot.Yrange.min)
                txtYmax.Text = xyplot.double2sci(xyplot.Yrange.max)
            End If
        Else
            ' Both log boxes are unchecked here. If either log flag was set on a non-analog graph,
            ' a later SaveGraphParameters will see a change, turn it off and rescale.
            txtYlabel.Text = ""
            txtYunit.Text = ""
            ckbLogX.Checked = False
            ckbLogY.Checked = False
            txtYmin.BackColor = SystemColors.Control
            txtYmax.BackColor = SystemColors.Control
        End If

        txtXlabel.Text = xyplot.XLabel
        txtXunit.Text = xyplot.Xunit
        If xyplot.EnablePrefix Then
            txtXmin.Text = xyplot.double2eng(xyplot.Xrange.min)
            txtXmax.Text = xyplot.double2eng(xyplot.Xrange.max)
            txtXcenter.Text = xyplot.double2eng(xyplot.Xcenter)
            txtXspan.Text = xyplot.double2eng(xyplot.Xspan)
        Else
            txtXmin.Text = xyplot.double2sci(xyplot.Xrange.min)
            txtXmax.Text = xyplot.double2sci(xyplot.Xrange.max)
            txtXcenter.Text = xyplot.double2sci(xyplot.Xcenter)
            txtXspan.Text = xyplot.double2sci(xyplot.Xspan)
        End If

        ckbVerticalYlabel.Checked = xyplot.VerticalYLabel
        ckbLabelsAtAxisEnds.Checked = xyplot.LabelsAtAxisEnds
        ckbMajorHgrid.Checked = xyplot.ShowMajorHGrid
        ckbMajorVgrid.Checked = xyplot.ShowMajorVGrid
        ckbMinorHgrid.Checked = xyplot.ShowMinorHGrid
        ckbMinorVgrid.Checked = xyplot.ShowMinorVGrid
        cmbMajorGridWidth.Text = xyplot.MajorGridLineWidth.ToString
        cmbMinorGridWidth.Text = xyplot.MinorGridLineWidth.ToString
        ckbInvertBackground.Checked = xyplot.InvertBackground
        ckbFrameGraph.Checked = xyplot.FrameGraph
        ckbGridDashed.Checked = xyplot.GridDashed
        ckbShowLegend.Checked = xyplot.EnableLegend
        cmbAreaExtension.SelectedIndex = xyplot.AutogridExtension

        cmbHeadFontSize.Text = xyplot.HeadFontSize.ToString
        cmbGridFontSize.Text = xyplot.GridFontSize.ToString
        cmbLabelFontSize.Text = xyplot.LabelFontSize.ToString
        cmbLegendFontSize.Text = xyplot.LegendFontSize.ToString
        ckbShowPrefixes.Checked = xyplot.EnablePrefix
        ckbUnitsAtAxis.Checked = xyplot.UnitsAtAxis

        If Options.ckbRelPathCurves.Checked Then
            txtGraphicsFile.Text = RelativePath(xyplot.GraphicsFile, Main.VPcurDir)
        Else
            txtGraphicsFile.Text = xyplot.GraphicsFile
        End If

        ' Left is disabled on the first tab, or when no tab is selected (index -1). Right is
        ' disabled on the last tab: with 3 tabs, index 2 is greater than 1 and disables it, while
        ' index 1 leaves it enabled.
        If Main.ActiveTabControl.SelectedIndex <= 0 Then
            btnLeftTab.Enabled = False
        Else
            btnLeftTab.Enabled = True
        End If

        If Main.ActiveTabControl.SelectedIndex > Main.ActiveTabControl.TabCount - 2 Then
            btnRightTab.Enabled = False
        Else
            btnRightTab.Enabled = True
        End If

        ' Index 0 is the automatic entry. Otherwise the loop looks for the first list item whose
        ' value is within ±0.1% of the stored scale. For example, a stored scale of 0.5 against
        ' the item "0.5" gives tf = 1.0 and selects that item. If no item matches, including when
        ' the stored scale is zero, the previous selection stays.
        If xyplot.AutoXaxisScale Then
            cmbXaxisScale.SelectedIndex = 0
        Else
            Dim tf As Double
            For i As Integer = 1 To cmbXaxisScale.Items.Count - 1
                tf = CDbl(cmbXaxisScale.Items(i)) / xyplot.AxisScaleX
                If tf > 0.999 And tf < 1.001 Then
                    cmbXaxisScale.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        If xyplot.AutoYaxisScale Then
            cmbYaxisScale.SelectedIndex = 0
        Else
            Dim tf As Double
            For i As Integer = 1 To cmbYaxisScale.Items.Count - 1
                tf = CDbl(cmbYaxisScale.Items(i)) / xyplot.AxisScaleY
                If tf > 0.999 And tf < 1.001 Then
                    cmbYaxisScale.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the dialog back to the window, the tab and the active plot. Double quotes in free
    ''' text are turned into single quotes, and the cleaned text is put back into the box. Without a
    ''' window nothing is saved, and without a plot only the window name is saved. The first field
    ''' that fails to parse turns light yellow and ends the method, so the settings before it stay
    ''' written and the later ones (log flags, graphics file, axis scales) are not saved.
    ''' </summary>
    Public Sub SaveGraphParameters()

        If Main.ActiveWindow Is Nothing Then Exit Sub

        txtWindowName.Text = txtWindowName.Text.Replace("""", "'")
        Main.ActiveWindow.Text = txtWindowName.Text

        If Main.activeXYplot Is Nothing Then Exit Sub

        txtGraphTitle.Text = txtGraphTitle.Text.Replace("""", "'")
        Main.ActiveTab.Text = txtGraphTitle.Text

        'Save plot parameters
        With Main.activeXYplot
            Dim reScaleX As Boolean, reScaleY As Boolean
            Dim xcen As Double, xspn As Double
            Dim xr As range, yr As range
            ' The type is written first, so the Y-range check further down follows the newly
            ' chosen type.
            .gType = cmbGraphType.SelectedIndex
            txtHeadline.Text = txtHeadline.Text.Replace("""", "'")
            .Headline = txtHeadline.Text
            txtYlabel.Text = txtYlabel.Text.Replace("""", "'")
            .YLabel = txtYlabel.Text
            txtYunit.Text = txtYunit.Text.Replace("""", "'")
            .Yunit = txtYunit.Text
            txtXlabel.Text = txtXlabel.Text.Replace("""", "'")
            .XLabel = txtXlabel.Text
            txtXunit.Text = txtXunit.Text.Replace("""", "'")
            .Xunit = txtXunit.Text

            .VerticalYLabel = ckbVerticalYlabel.Checked
            .LabelsAtAxisEnds = ckbLabelsAtAxisEnds.Checked
            .ShowMajorHGrid = ckbMajorHgrid.Checked
            .ShowMajorVGrid = ckbMajorVgrid.Checked
            .ShowMinorHGrid = ckbMinorHgrid.Checked
            .ShowMinorVGrid = ckbMinorVgrid.Checked
            ' Grid widths are converted with no numeric check, so their text must be numeric. The
            ' font sizes below are skipped when not numeric and keep their previous values.
            .MajorGridLineWidth = CInt(cmbMajorGridWidth.Text)
            .MinorGridLineWidth = CInt(cmbMinorGridWidth.Text)
            .EnableLegend = ckbShowLegend.Checked
            .InvertBackground = ckbInvertBackground.Checked
            .FrameGraph = ckbFrameGraph.Checked
            .GridDashed = ckbGridDashed.Checked
            .AutogridExtension = cmbAreaExtension.SelectedIndex
            .LegendPosition = cmbLegendPosition.SelectedIndex + 1
            .LegendColumns = CInt(nudLegendColumns.Value)

            If IsNumeric(cmbHeadFontSize.Text) Then .HeadFontSize = Integer.Parse(cmbHeadFontSize.Text)
            If IsNumeric(cmbGridFontSize.Text) Then .GridFontSize = Integer.Parse(cmbGridFontSize.Text)
            If IsNumeric(cmbLabelFontSize.Text) Then .LabelFontSize = Integer.Parse(cmbLabelFontSize.Text)
            If IsNumeric(cmbLegendFontSize.Text) Then .LegendFontSize = Integer.Parse(cmbLegendFontSize.Text)
            .EnablePrefix = ckbShowPrefixes.Checked
            .UnitsAtAxis = ckbUnitsAtAxis.Checked

            ' When either flag is set, X is taken from the centre and span boxes and the min/max
            ' boxes are ignored. suspressXrangeUpdate selects parsing of Xcenter, and
            ' suspressYrangeUpdate selects parsing of Xspan. When neither is set, min and max are
            ' both parsed before the range is assigned as a whole.
            If suspressXrangeUpdate Or suspressYrangeUpdate Then
                If suspressXrangeUpdate Then
                    'Xcenter handling
                    If parseEng(txtXcenter.Text, xcen) Then
                        txtXcenter.BackColor = SystemColors.Window
                    Else
                        txtXcenter.BackColor = Color.LightYellow
                        Exit Sub
                    End If
                    .Xcenter = xcen
                End If
                If suspressYrangeUpdate Then
                    'Xspan handling
                    If parseEng(txtXspan.Text, xspn) Then
                        txtXspan.BackColor = SystemColors.Window
                    Else
                        txtXspan.BackColor = Color.LightYellow
                        Exit Sub
                    End If
                    .Xspan = xspn
                End If
            Else
                'Xrange handling
                If parseEng(txtXmin.Text, xr.min) Then
                    txtXmin.BackColor = SystemColors.Window
                Else
                    txtXmin.BackColor = Color.LightYellow
                    Exit Sub
                End If
                If parseEng(txtXmax.Text, xr.max) Then
                    txtXmax.BackColor = SystemColors.Window
                Else
                    txtXmax.BackColor = Color.LightYellow
                    Exit Sub
                End If
                .Xrange = xr
            End If

            'Yrange handling
            If .gType = GraphType.analog Then
                If parseEng(txtYmin.Text, yr.min) Then
                    txtYmin.BackColor = SystemColors.Window
                Else
                    txtYmin.BackColor = Color.LightYellow
                    Exit Sub
                End If
                If parseEng(txtYmax.Text, yr.max) Then
                    txtYmax.BackColor = SystemColors.Window
                Else
                    txtYmax.BackColor = Color.LightYellow
                    Exit Sub
                End If
                .Yrange = yr
            End If

            ' Xor is True only when the stored flag and the checkbox differ. For example, stored
            ' False with the box checked gives a rescale, while both True gives none. It must be
            ' computed before .LogX and .LogY are overwritten, and only a real change triggers
            ' autoscaling, the area-memory reset and the synchronised redraw.
            reScaleX = .LogX Xor ckbLogX.Checked
            reScaleY = .LogY Xor ckbLogY.Checked
            .LogX = ckbLogX.Checked
            .LogY = ckbLogY.Checked
            If reScaleX Or reScaleY Then
                .AutoscaleCurves(reScaleX, reScaleY)
                .ResetAreaMem()
                Main.RedrawSynchActiveXY(reScaleX, reScaleY, True, False)
                Main.UpdatePrevNextMarkerButtons()
            End If
            ' Quotes are removed from the file path rather than replaced.
            txtGraphicsFile.Text = txtGraphicsFile.Text.Replace("""", "")
            ' With the relative-path option on, Path.GetFullPath resolves the text against the
            ' process's current directory. If the path is malformed it throws, and the raw text is
            ' stored instead.
            If Options.ckbRelPathCurves.Checked Then
                Try
                    .GraphicsFile = Path.GetFullPath(txtGraphicsFile.Text)
                Catch ex As Exception
                    .GraphicsFile = txtGraphicsFile.Text
                End Try
            Else
                .GraphicsFile = txtGraphicsFile.Text
            End If

            ' Index 0 means automatic scaling. Any other entry is parsed from the combo text, and
            ' text that fails to parse resets the axis to automatic.
            Dim tf As Double
            If cmbXaxisScale.SelectedIndex = 0 Then
                .AutoXaxisScale = True
            Else
                .AutoXaxisScale = False
                If parseEng(cmbXaxisScale.Text, tf) Then
                    .AxisScaleX = tf
                Else
                    cmbXaxisScale.SelectedIndex = 0
                    .AutoXaxisScale = True
                End If
            End If

            If cmbYaxisScale.SelectedIndex = 0 Then
                .AutoYaxisScale = True
            Else
                .AutoYaxisScale = False
                If parseEng(cmbYaxisScale.Text, tf) Then
                    .AxisScaleY = tf
                Else
                    cmbYaxisScale.SelectedIndex = 0
                    .AutoYaxisScale = True
                End If
            End If

        End With

    End Sub

    'CURVE PARAMETERS
    'Set curve connection style
    Private Sub cmbConnect_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConnect.SelectedValueChanged
        ' Every curve handler skips while the dialog is filling controls. Otherwise it applies the
        ' value to all selected curves, enables Discard and calls redrawNoPropChange.
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).connect = cmbConnect.SelectedIndex
                End With
            Next
        End If
        redrawNoPropChange()
        cmbConnect.Focus()
    End Sub

    ''' <summary>
    ''' This is bound to SelectedIndexChanged, so it runs when a list entry is chosen, not on every
    ''' keystroke typed into the box.
    ''' </summary>
    Private Sub cmbMarkSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMarkSize.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        ' Non-numeric size text changes no curve, but redrawNoPropChange still runs. CInt rounds
        ' half to even, e.g. "2.5" gives 2.
        If IsNumeric(cmbMarkSize.Text) Then
            If lbxCurves.SelectedIndex >= 0 Then
                btnDiscard.Enabled = True
                For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                    With Main.activeXYplot.CurveList
                        .Item(lbxCurves.SelectedIndices(i)).marksize = CInt(cmbMarkSize.Text)
                    End With
                Next
            End If
        End If
        redrawNoPropChange()
    End Sub

    Private Sub cmbMarkType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMarkType.SelectedValueChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            'Set curmarktype
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).marktype = cmbMarkType.SelectedIndex
                End With
            Next
            Main.activeXYplot.CurveList(lbxCurves.SelectedIndex).marktype = cmbMarkType.SelectedIndex
        End If
        redrawNoPropChange()
    End Sub

    Private Sub cmbMarkFreq_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMarkFreq.SelectedValueChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).markfreq = cmbMarkFreq.SelectedIndex
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub
    ''' <summary>
    ''' Bound to SelectedIndexChanged. A width is accepted only if parseEng reads it and it lies
    ''' from 1 to 100 inclusive. Any other value turns the box light yellow and returns without
    ''' changing a curve or redrawing. CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Sub cmbLineWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLineWidth.SelectedIndexChanged
        If suppressEvents Then Exit Sub
        Dim lwd As Double
        If parseEng(cmbLineWidth.Text, lwd) Then
            If lwd < 1 Or lwd > 100 Then
                cmbLineWidth.BackColor = Color.LightYellow
                Exit Sub
            Else
                cmbLineWidth.BackColor = SystemColors.Window
            End If
        Else
            cmbLineWidth.BackColor = Color.LightYellow
            Exit Sub
        End If

        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).linewidth = CInt(lwd)
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub
    'Set curve visibility
    Private Sub ckbCurveVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbCurveVisible.CheckedChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).visible = ckbCurveVisible.Checked
                End With
            Next
        End If
        ' Repainting the list makes DrawItem show the new grey text or hollow swatch for hidden
        ' curves.
        lbxCurves.Refresh()
        redrawNoPropChange()
    End Sub
    'Set curve backtrace
    Private Sub ckbBacktrace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbBacktrace.CheckedChanged
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).backtrace = ckbBacktrace.Checked
                End With
            Next
        End If
        redrawNoPropChange()
    End Sub

    Private Sub txtCurveTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurveTitle.TextChanged
        ' The title box is enabled only when exactly one curve is selected, so in practice this
        ' loop writes a single curve.
        If suppressEvents Then Exit Sub
        If lbxCurves.SelectedIndex >= 0 Then
            btnDiscard.Enabled = True
            txtCurveTitle.Text = txtCurveTitle.Text.Replace("""", "'")
            ' No redraw happens on each keystroke. The title is saved through modifySelectedCurves
            ' when the box loses focus.
            For i As Integer = 0 To lbxCurves.SelectedIndices.Count - 1
                With Main.activeXYplot.CurveList
                    .Item(lbxCurves.SelectedIndices(i)).title = txtCurveTitle.Text
                End With
            Next
        End If
    End Sub

    Private Sub txtCurveTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurveTitle.LostFocus
        If suppressEvents Then Exit Sub
        ' Leaving the title box hands the edited curves to modifySelectedCurves.
        modifySelectedCurves()
    End Sub


End Class
