Imports System.IO
Imports main

Public Class ScriptTests

    ''' <summary>
    ''' The program's single script error dialog; RunScript compares each open form against it by
    ''' reference.
    ''' </summary>
    Private Shared ReadOnly Property ErrDlg As Global.main.ScriptErrorDialog
        Get
            Return Global.main.My.MyProject.Forms.ScriptErrorDialog
        End Get
    End Property

    ''' <summary>
    ''' Lines are joined with CRLF, end with a trailing line break, and are written in code page
    ''' 1252; the full path is returned.
    ''' </summary>
    Private Shared Function WriteFile(ByVal name As String, ByVal ParamArray lines As String()) As String
        Directory.CreateDirectory(Dir)
        Dim f As String = Path.Combine(Dir, name)
        File.WriteAllText(f, String.Join(vbCrLf, lines) & vbCrLf, System.Text.Encoding.GetEncoding(1252))
        Return f
    End Function

    ' Runs a script; every error dialog is answered with "answer" (after "edit" replaced the
    ' line, if given), "Save the corrected script?" after a retry with No. Returns the messages
    ' the error dialog showed.
    Private Shared Function RunScript(ByVal file As String, ByVal onlyOptions As Boolean, _
                                      Optional ByVal answer As DialogResult = DialogResult.Ignore, _
                                      Optional ByVal edit As String = Nothing) As List(Of String)
        ' The reply function returns None for every form other than the error dialog and the save
        ' prompt, so Answer leaves those forms alone.
        Dim shown As New List(Of String)
        TestProgram.Answer(Sub() Assert.True(Global.main.Script.LoadScriptFromFile(file, onlyOptions, True, False)),
                           Function(f)
                               If f.Text = "Save changes to script?" Then Return DialogResult.No
                               If f IsNot ErrDlg Then Return DialogResult.None
                               ' The entry is taken before the edit, so it holds the failing line
                               ' as the script had it.
                               shown.Add(ErrDlg.lblErrorType.Text & "|" & ErrDlg.txtErrorLine.Text)
                               ' The edit is cleared after its first use, so a later error keeps
                               ' its own line text.
                               If edit IsNot Nothing Then ErrDlg.txtErrorLine.Text = edit : edit = Nothing
                               Return answer
                           End Function)
        Return shown
    End Function

    ' No windows; under Mono a scripted resize raises ResizeEnd, whose redraw needs a graph in the window.
    Private Shared Sub ShowMain()
        Reset()
        ' With redraw after size change off, the scripted resize does not try to redraw an empty
        ' window.
        Opt.ckbRedrawSizeChange.Checked = False
        ' Let the window system finish the closing before new windows are made active.
        Pump(300)
    End Sub

    Private Shared Function DataFile() As String
        ' Two header lines, then 21 rows "i, 2i m <tab> -i"; row 20 is "20, 40m<tab>-20", and 40m
        ' reads as 0.04.
        Dim lines As New List(Of String) From {"title: Ramp", "# x y z"}
        For i As Integer = 0 To 20
            lines.Add(i.ToString & ", " & (i * 2).ToString & "m" & vbTab & (-i).ToString)
        Next
        Return WriteLines("ramp.txt", lines)
    End Function

    <Fact>
    Public Sub OptionsScriptSetsDefaultsAndSkipsSessionCommands()
        Reset()
        Dim f As String = WriteFile("opts.vps", _
            "# options", _
            "graphdefault headline=""a=b c"" legend=yes", _
            "windowdefault initial=yes", _
            "addwindow ti=""never""", _
            "colorclearall", _
            "colordef 2 ""Red"" 255 0 0")
        ' The window count is taken first to show that addwindow is skipped when only options run.
        Dim windows As Integer = M.MdiChildren.Length
        Assert.Empty(RunScript(f, True))
        ' A value is everything after the first "=", quotes removed.
        Assert.Equal("a=b c", Opt.txtHeadline.Text)
        Assert.True(Opt.ckbShowLegend.Checked)
        Assert.True(Opt.ckbInitialWindow.Checked)
        Assert.Equal(windows, M.MdiChildren.Length)
        ' colordef past the end appends; the palette starts again with Black.
        Assert.Equal(2, M.ColorList.Count)
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb, M.ColorList(1).color.ToArgb)
        ' The options script still becomes the session file name.
        Assert.Equal(f, M.SessionFilename)
    End Sub

    <Fact>
    Public Sub ErrorDialogSkipAbortAndRetry()
        Reset()
        Dim f As String = WriteFile("err.vps", "graphdefault legend=maybe", "graphdefault headline=after", "graphdefault headline=last")
        Opt.txtHeadline.Text = ""
        ' Skip: the message names value, parameter and line; the script goes on.
        Dim shown As List(Of String) = RunScript(f, True, DialogResult.Ignore)
        Assert.Equal({"Wrong value ""maybe"" for parameter ""legend"" in line 1:|graphdefault legend=maybe"}, shown.ToArray)
        Assert.Equal("last", Opt.txtHeadline.Text)
        ' Abort: nothing after the failing line runs.
        Opt.txtHeadline.Text = ""
        RunScript(f, True, DialogResult.Abort)
        Assert.Equal("", Opt.txtHeadline.Text)
        ' Retry runs the edited line.
        Opt.ckbShowLegend.Checked = False
        ' The error line is replaced by "legend=yes" and Retry runs it; that line succeeds, so
        ' only the first message is recorded.
        shown = RunScript(f, True, DialogResult.Retry, "graphdefault legend=yes")
        Assert.Single(shown)
        Assert.True(Opt.ckbShowLegend.Checked)
        ' Unknown commands, a missing "=" and an empty folder are errors too.
        f = WriteFile("err2.vps", "bogus x", "graphdefault legend", "graphdefault legendpos=1.5", "setoption currentdir=")
        ' The default answer is Ignore, so all four lines run and their messages are collected in
        ' line order.
        shown = RunScript(f, True)
        Assert.StartsWith("Unknown keyword ""bogus in line 1", shown(0))
        Assert.StartsWith("Missing value after parameter ""legend"" in line 2", shown(1))
        Assert.StartsWith("Wrong value ""1.5"" for parameter ""legendpos"" in line 3", shown(2))
        ' An "=" with nothing after it counts as a missing value.
        Assert.StartsWith("Missing value after parameter ""currentdir="" in line 4", shown(3))
    End Sub

    <Fact>
    Public Sub SessionScriptBuildsWindowsAndSavesItBack()
        ShowMain()
        Dim data As String = DataFile()
        ' Each set command acts on the item added just before it; for example, setcurve titles the
        ' second curve and sets its width.
        Dim f As String = WriteFile("session.vps", _
            "addwindow ti=""Win A""", _
            "setwindow location=10:20 size=500:400", _
            "  addgraph ti=""G1"" type=analog", _
            "  setgraph headline=""Ramp"" xrange=0:20 yrange=-20:40 gfxfile=""ramp.png""", _
            "    addcurve ""ramp.txt"" 1:2 title=""two"" color=2", _
            "    addcurve ""ramp.txt"" 1:3", _
            "    setcurve title=""minus"" linewidth=3", _
            "    addnote ""N1"" ""line1\nline2""", _
            "    setnote useco=yes xco=2.5 yco=10", _
            "  savegfx", _
            "  addgraph ti=""G2""", _
            "addwindow ti=""Win B""")
        ' onlyOptions is False here, so the session commands (windows, graphs, curves) run as
        ' well.
        Assert.Empty(RunScript(f, False))
        Assert.Equal(2, M.MdiChildren.Length)
        ' savegfx wrote the gfxfile; its relative name is resolved in the script's folder.
        Assert.True(File.Exists(Path.Combine(Dir, "ramp.png")))
        Dim winA As Child = CType(M.MdiChildren(0), Child)
        Dim plot As XYplot = CType(winA.TabControl1.TabPages(0), xyPlotTab).xyGraph
        Assert.Equal(2, winA.TabControl1.TabPages.Count)
        Assert.Equal("G1", winA.TabControl1.TabPages(0).Text)
        Assert.Equal("Ramp", plot.Headline)
        Assert.Equal({"two", "minus"}, {plot.CurveList(0).title, plot.CurveList(1).title})
        Assert.Equal(21, plot.CurveList(0).samples)
        ' Row 20's y column is "40m", which the "m" suffix scales to 0.04; the comparison uses 9
        ' decimal places.
        Assert.Equal(0.04, plot.CurveList(0).data(20).y, 9)
        ' Script colour numbers are 1-based, while linecolorno is 0-based: color=2 is stored as 1.
        Assert.Equal(1, plot.CurveList(0).linecolorno)
        Assert.Equal(3, plot.CurveList(1).linewidth)
        ' The "\n" in the note text turns into CRLF.
        Assert.Equal("line1" & vbCrLf & "line2", plot.NoteList(0).text)
        Assert.Equal(2.5, plot.NoteList(0).xco)

        ' Write window A back, close everything and read it again.
        Dim saved As String = Path.Combine(Dir, "saved.vps")
        ' Dir is passed as the base folder, so the data file appears as the relative "ramp.txt" in
        ' the written text.
        Using sw As New StreamWriter(saved, False, System.Text.Encoding.GetEncoding(1252))
            Global.main.Script.saveWindowToScript(winA, sw, Dir)
        End Using
        Dim text As String = File.ReadAllText(saved)
        Assert.Contains("addcurve ""ramp.txt"" 1:2", text)
        Assert.Contains("location=10:20 size=500:400", text)
        ' ShowMain closes all windows first, so the reloaded window is the only one.
        ShowMain()
        Assert.Empty(RunScript(saved, False))
        Assert.Single(M.MdiChildren)
        winA = CType(M.MdiChildren(0), Child)
        Assert.Equal("Win A", winA.Text)
        plot = CType(winA.TabControl1.TabPages(0), xyPlotTab).xyGraph
        Assert.Equal({"two", "minus"}, {plot.CurveList(0).title, plot.CurveList(1).title})
        Assert.Equal(3, plot.CurveList(1).linewidth)
        Assert.Equal("line1" & vbCrLf & "line2", plot.NoteList(0).text)
        Assert.Equal(10.0, plot.NoteList(0).yco)
        Assert.Equal(-20.0, plot.Yrange.min)
        ' The graphics file comes back as a full path in Dir.
        Assert.Equal(Path.Combine(Dir, "ramp.png"), plot.GraphicsFile)
    End Sub

    <Fact>
    Public Sub DataFileRules()
        Dim c As New curve
        Dim err As Integer
        Dim f As String = DataFile()
        ' Commas, tabs and spaces separate columns; "m" scales by 1e-3; header lines are skipped.
        Assert.Equal(3, Global.main.IO.GetColumnNumber(f))
        ' Columns 1 and 3 give x = i and y = -i, so sample 20 is -20.
        Assert.True(Global.main.IO.LoadCurveFromFile(f, c, err, 1, 3))
        Assert.Equal(21, c.samples)
        Assert.Equal(-20.0, c.data(20).y)
        ' A corrupt data line stops the load with its 1-based line number.
        File.AppendAllText(f, "5 x7" & vbCrLf)
        Opt.ckbIgnoreCorruptDataLines.Checked = False
        Assert.False(Global.main.IO.LoadCurveFromFile(f, c, err, 1, 2))
        Assert.Equal(24, err)
        ' A missing file reports err = -1 instead of a line number.
        Assert.False(Global.main.IO.LoadCurveFromFile(Path.Combine(Dir, "missing.txt"), c, err))
        Assert.Equal(-1, err)
    End Sub

    <Fact>
    Public Sub NumberAndWordRules()
        Dim v As Double
        ' "m" scales by 1e-3 (10m = 0.01) and "meg" by 1e6 (4.7meg = 4700000); plain exponent
        ' notation is accepted too.
        Assert.True(Global.main.IO.parseEng("10m", v)) : Assert.Equal(0.01, v, 12)
        Assert.True(Global.main.IO.parseEng("4.7meg", v)) : Assert.Equal(4700000.0, v, 6)
        Assert.True(Global.main.IO.parseEng("2.5e3", v)) : Assert.Equal(2500.0, v)
        Assert.False(Global.main.IO.parseEng("abc", v))
        Dim line As String = "addc   ""my  file.txt""" & vbTab & "2:5"
        Global.main.IO.SingleSpaceSepCommand(line, False)
        ' Runs of spaces and tabs outside quotes become one space, quoted text keeps its spacing,
        ' and a trailing space is added.
        Assert.Equal("addc ""my  file.txt"" 2:5 ", line)
        ' Columns are 1-based, quotes are removed, and a column past the last word gives an empty
        ' string.
        Assert.Equal("my  file.txt", Global.main.Script.getWordInColumn(line, 2))
        Assert.Equal("2:5", Global.main.Script.getWordInColumn(line, 3))
        Assert.Equal("", Global.main.Script.getWordInColumn(line, 4))
    End Sub

End Class
