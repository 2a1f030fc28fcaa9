''' <summary>
''' Dialog that loads several curves from one data file, all sharing one x column. The browse button
''' fills the file name box and the filename stem. The load button parses the column list and, when
''' curve headers are enabled, fills empty plot labels from the file's headings. It then adds one
''' curve per further column to Main's active plot, redrawing after each. The stem, the headings
''' list and the heading count are fields shared between these steps.
''' </summary>
Public Class LoadMultiple
    Dim pFilenamestem As String
    Dim pheadings As New List(Of String)
    ''' <summary>
    ''' Number of headings reported by getCurveHeader; a 1-based column takes its heading from
    ''' pheadings only when it is no larger than this count.
    ''' </summary>
    Dim pCurveheaderList As Integer

    Sub New()
        ' Dieser Aufruf ist für den Designer.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click
        Dim filename As String = ""

        Main.ofdLoadCurve.Reset()
        Main.ofdLoadCurve.Title = "Open Data File"
        Main.ofdLoadCurve.InitialDirectory = CurDir()
        ' With the default extension dat the filter reads "Data files (*.dat)|*.dat|All
        ' files(*.*)|*.*".
        Main.ofdLoadCurve.Filter = "Data files (*." + Options.txtDefaultDataExt.Text + ")|*." + Options.txtDefaultDataExt.Text + "|All files(*.*)|*.*"
        If Main.ofdLoadCurve.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFileName.Text = Main.ofdLoadCurve.FileName


            pFilenamestem = System.IO.Path.GetFileNameWithoutExtension(txtFileName.Text)

        End If


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim linenumber As Integer
        Dim columnsF As New List(Of Integer)
        Dim curcolF As Integer
        Dim colcount As Integer


        Dim columnsStr As String = txtColumns.Text
        ' The stem is rebuilt from the text box, so a typed path gives the same fallback titles as
        ' a browsed one.
        pFilenamestem = System.IO.Path.GetFileNameWithoutExtension(txtFileName.Text)
        IO.SingleSpaceSepCommand(columnsStr, True)

        colcount = 0
        ' Entries are read by position 1, 2, … until getNumberInColumn returns False; the first
        ' becomes the x column, every later one a y column.
        While getNumberInColumn(columnsStr, colcount + 1, curcolF)
            columnsF.Add(curcolF)
            colcount = colcount + 1
        End While
        If colcount < 2 Then
            MsgBox("At least two columns for x and y are needed!")
            Exit Sub
        End If
        Dim headline As String = ""
        Dim ylabel As String = ""

        pCurveheaderList = 0


        If Options.ckbUseCurveHeaders.Checked = True Then
            pCurveheaderList = getCurveHeader(txtFileName.Text, pheadings, headline, ylabel)
            If headline.Length > 0 And Main.activeXYplot.Headline.Length = 0 Then
                Main.activeXYplot.Headline = headline
            End If
            If ylabel.Length > 0 And Main.activeXYplot.YLabel.Length = 0 Then
                Main.activeXYplot.YLabel = ylabel
            End If
            ' Columns are 1-based and pheadings is 0-based, so x column 2 uses pheadings(1), and
            ' only when at least two headings were found and the x label is still empty.
            If pCurveheaderList >= columnsF(0) And Main.activeXYplot.XLabel.Length = 0 And columnsF(0) > 0 Then Main.activeXYplot.XLabel = pheadings(columnsF(0) - 1)

        End If

        ' Each pass loads the file again for one (x, y) pair; a failure shows a message and skips
        ' the remaining columns, keeping curves already added.
        For ii As Integer = 1 To colcount - 1


            Dim actcurve As New curve
            If LoadCurveFromFile(txtFileName.Text, actcurve, linenumber, columnsF(0), columnsF(ii)) = False Then
                ' A linenumber of -1 marks a file that could not be opened; any other value names
                ' the corrupt line.
                If linenumber = -1 Then
                    MessageBox.Show("Unable to open file""" + txtFileName.Text + """!")
                    Exit For
                Else
                    MessageBox.Show("Line " + linenumber.ToString + " corrupt in file """ + txtFileName.Text + """!")
                End If


                Exit For
            End If
            If pCurveheaderList >= columnsF(ii) And columnsF(ii) > 0 Then
                actcurve.title = pheadings(columnsF(ii) - 1)
            Else
                ' Fallback title, e.g. file data.txt with columns 1 and 3 gives "data_1:3".
                actcurve.title = pFilenamestem + "_" + columnsF(0).ToString + ":" + columnsF(ii).ToString
            End If
            actcurve.xcolumn = columnsF(0)
            actcurve.ycolumn = columnsF(ii)


            ' The colour number is read before the tab's counter is replaced from
            ' Main.NewColorIndex; with ckbCountUpMarkers the marker type takes the replaced value.
            actcurve.linecolorno = Main.ActiveTab.NewColorCount

            Main.ActiveTab.NewColorCount = Main.NewColorIndex
            Main.setCurveDefaults(actcurve)
            If Options.ckbCountUpMarkers.Checked Then actcurve.marktype = Main.ActiveTab.NewColorCount
            Main.activeXYplot.AddCurve(actcurve)

            Main.RedrawSynchActiveXY(Options.ckbAutoFirstCurve.Checked, False, True, False)
        Next
        ' linenumber starts at 0, so the dialog closes only when it still ends at 0; after a
        ' reported error it stays open for correction.
        If linenumber = 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub LoadMultiple_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim where As Point
        where = New Point
        where.X = MousePosition.X
        where.Y = MousePosition.Y
        ' Puts the dialog half its width left of the cursor and 8 pixels above it, then clamps it
        ' onto the primary screen: cursor (100, 5) with width 400 gives (-100, -3), clamped to (0,
        ' 0).
        where.X = where.X - CInt(Me.Width / 2)
        where.Y = where.Y - 8
        Dim screenWidth, screenHeight As Integer
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height

        where.X = Math.Max(0, where.X)
        where.Y = Math.Max(0, where.Y)
        where.X = Math.Min(screenWidth - Me.Width, where.X)
        where.Y = Math.Min(screenHeight - Me.Height, where.Y)



        Me.Location = where
    End Sub
End Class
