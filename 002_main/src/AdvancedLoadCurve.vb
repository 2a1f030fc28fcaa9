Option Explicit On
Public Class AdvancedLoadCurve

    Private m_strFileName As String '= file name, excluding path and extension, for autogenerating titles
    Private m_clngHeaderList As New List(Of String) 'data fields titles
    ''' <summary>
    ''' Stays 0 until a header is read, so the header list is never indexed before then.
    ''' </summary>
    Private m_intNumberOfColumnsInFile As Integer 'number of columns in data file

    Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click
        'set up and show file dialog box to browse for data file to load
        Dim strFilename As String = ""
        Dim strYlabel As String = ""
        Main.ofdLoadCurve.Reset()
        Main.ofdLoadCurve.Title = "Open Data File"
        Main.ofdLoadCurve.InitialDirectory = CurDir()
        Main.ofdLoadCurve.Filter = "Data files (*." & Options.txtDefaultDataExt.Text & ")|*." & _
            Options.txtDefaultDataExt.Text & "|All files(*.*)|*.*"
        If Main.ofdLoadCurve.ShowDialog() = DialogResult.OK Then
            txtFileName.Text = Main.ofdLoadCurve.FileName
            m_strFileName = System.IO.Path.GetFileNameWithoutExtension(txtFileName.Text)
        Else
            Exit Sub
        End If
        'try to find column headers automatically from file
        'This ONLY applies to the Y column title, and is carried out every time the btnBrowse
        'button is clicked, replacing the current default title. It is also only carried out 
        'if curve headers are used
        If Options.ckbUseCurveHeaders.Checked Then
            m_intNumberOfColumnsInFile = IO.GetCurveHeader(
                Main.ofdLoadCurve.FileName, m_clngHeaderList, strFilename, strYlabel)
            ' The plot headline and Y label are only filled when still empty, so titles already on
            ' the plot are kept.
            If strFilename.Length > 0 And Main.activeXYplot.Headline.Length = 0 Then Main.activeXYplot.Headline = strFilename
            If strYlabel.Length > 0 And Main.activeXYplot.YLabel.Length = 0 Then Main.activeXYplot.YLabel = strYlabel
            ' Column numbers are 1-based and the header list is 0-based, so Y column 2 reads
            ' m_clngHeaderList(1). Column 0 is the row number and has no header, which the > 0
            ' test excludes.
            If m_intNumberOfColumnsInFile >= nudYcolumn.Value And nudYcolumn.Value > 0 Then
                'header found - use it
                txtTitle.Text = m_clngHeaderList(nudYcolumn.Value - 1)
            Else 'no header found - set default line name
                ' Builds the fallback name from the file name and both columns, e.g. file "run"
                ' with X 1 and Y 2 gives "run_1:2".
                txtTitle.Text =
                    m_strFileName & "_" & nudXcolumn.Value.ToString & ":" & nudYcolumn.Value.ToString
            End If
        Else
            txtTitle.Text =
            m_strFileName & "_" & nudXcolumn.Value.ToString & ":" & nudYcolumn.Value.ToString
        End If

    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click, btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        'load curve button has been clicked - load in curve from file
        Dim newcurve As New curve, intError As Integer
        If Not IO.LoadCurveFromFile(txtFileName.Text, newcurve, intError, nudXcolumn.Value, nudYcolumn.Value) Then
            'file load operation failed; a problem occurred
            If intError = -1 Then
                'could not open file
                MessageBox.Show("Unable to open file""" & txtFileName.Text & """!")
            Else
                'indicates a corrupt line
                MessageBox.Show("Line " & intError.ToString & " corrupt in file """ & txtFileName.Text & """!")
            End If
        Else
            'file load operation succeeded; do curve setup operation - name curve, select
            'a default marker type
            newcurve.title = txtTitle.Text
            newcurve.xcolumn = nudXcolumn.Value
            newcurve.ycolumn = nudYcolumn.Value
            ' The curve takes the current colour count before it is advanced, so the next loaded
            ' curve gets the next colour.
            newcurve.linecolorno = Main.ActiveTab.NewColorCount
            Main.ActiveTab.NewColorCount = Main.NewColorIndex()
            'apply default curve settings
            Main.setCurveDefaults(newcurve)
            'set marker shape to count-up value, if option is checked
            If Options.ckbCountUpMarkers.Checked Then newcurve.marktype = CType(Main.ActiveTab.NewColorCount, marktypes)
            'add curve to plot and set X-axis label if possible
            Main.activeXYplot.AddCurve(newcurve)
            ' The X header is used only if the plot has no X label yet, and only within the column
            ' count from the last header read. With 3 header columns and X column 1, the label
            ' becomes m_clngHeaderList(0).
            If Options.ckbUseCurveHeaders.Checked And _
                (m_intNumberOfColumnsInFile >= nudXcolumn.Value) And _
                Main.activeXYplot.XLabel.Length = 0 And _
                 nudXcolumn.Value > 0 Then _
                    Main.activeXYplot.XLabel = m_clngHeaderList(nudXcolumn.Value - 1)
            'redraw plot, with autoscale options
            If Main.activeXYplot.CurveList.Count < 2 Then
                'first curve on plot, select appropriate autoscale from options
                Main.RedrawSynchActiveXY(Options.ckbAutoFirstCurve.Checked, False, True, False)
            Else
                'not first curve on plot, use autoscale from options 
                Main.RedrawSynchActiveXY(Options.ckbAutoSubsequentCurves.Checked, False, True, False)
            End If

        End If
    End Sub

    Private Sub nudXcolumn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudXcolumn.ValueChanged
        If Options.ckbUseCurveHeaders.Checked Then
            'do nothing here - tracked in nudYcolumn_valuechanged subroutine
        Else
            'change auto name defaults when x-index is changed
            txtTitle.Text =
            m_strFileName & "_" & nudXcolumn.Value.ToString & ":" & nudYcolumn.Value.ToString
        End If
    End Sub

    Private Sub nudYcolumn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYcolumn.ValueChanged
        'change name if y-index is changed
        If Options.ckbUseCurveHeaders.Checked Then
            ' Same bounds rule as in the browse handler: the header is used only for columns 1 to
            ' m_intNumberOfColumnsInFile, otherwise the index would fall outside the list.
            If (m_intNumberOfColumnsInFile >= nudYcolumn.Value) And nudYcolumn.Value > 0 Then
                'header found - use it
                txtTitle.Text = m_clngHeaderList(nudYcolumn.Value - 1)
            Else
                'no header found - set default line name
                txtTitle.Text =
                    m_strFileName & "_" & nudXcolumn.Value.ToString & ":" & nudYcolumn.Value.ToString
            End If
        Else
            'set default line name
            txtTitle.Text =
                m_strFileName & "_" & nudXcolumn.Value.ToString & ":" & nudYcolumn.Value.ToString
        End If
    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        m_intNumberOfColumnsInFile = 0
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub LabelXcolumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelXcolumn.Click

    End Sub

    Private Sub LabelYcoloumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelYcoloumn.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub AdvancedLoadCurve_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'centres the window on the current cursor position

        Dim p As New Point
        p.X = Control.MousePosition.X
        p.Y = Control.MousePosition.Y
        ' Centres horizontally on the pointer, e.g. a 460-wide form moves 230 left. The 8 pixel
        ' lift puts the title bar just under the pointer.
        p.X -= CInt(Me.Width / 2)
        p.Y -= 8
        'limit to screen edges
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
        p.X = Math.Max(0, p.X)
        p.Y = Math.Max(0, p.Y)
        ' Min is applied after Max, so a form larger than the primary screen ends up at a negative
        ' position.
        p.X = Math.Min(ScreenWidth - Me.Width, p.X)
        p.Y = Math.Min(ScreenHeight - Me.Height, p.Y)
        Me.Location = p

    End Sub
End Class
