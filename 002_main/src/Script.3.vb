' Applies application option settings given on one script line, working through the words from the
' second word of the line onward. Each word is split by getParameterName and getParameterValue
' into a name and a value. The name is lowered and matched case-insensitively, and it picks which
' control on the Options form receives the value, so those controls hold these options. The
' current directory also goes into Main.VPcurdir, with a flag set on Main. Integer options are
' range-checked before they are assigned, and on/off options go through setCheckBoxOption. The
' result is an empty string when every word is applied, or else the first error message, with
' settings from earlier words left in place.
Option Explicit On

Imports System.Diagnostics.Process
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms

Partial Module Script

    ' ****************************************************************
    ' ***            Other parameters of program options           ***
    ' ****************************************************************

    Private Function SetAppOptions(ByVal line As String) As String
        ' Holds the raw word taken from the line; it is kept unchanged so the missing-value
        ' messages can quote it exactly as the script wrote it.
        Dim parameter As String
        ' Holds the lowered result of getParameterName. The Select Case matches on it, and the
        ' wrong-value and unknown-parameter messages quote it.
        Dim value As String
        ' optionname holds the result of getParameterValue, the text each case parses or applies;
        ' filename is only filled in to build the message for a directory that does not exist.
        Dim filename, optionname As String
        ' Used only to test whether the currentdir path exists before any state is changed.
        Dim dir As DirectoryInfo

        ' Sets the default result to the empty string, which is what the caller gets when the loop
        ' ends on a blank word without any case returning an error.
        SetAppOptions = ""
        filename = ""

        ' Starts at 1 and is read as Index + 1, so the first word examined is the second word of
        ' the line; each pass of the loop handles exactly one word.
        Dim Index As Integer = 1   ' Index of current word to be set
        ' The loop has no fixed count; it ends only on an empty word or on the first Return from
        ' one of the checks below.
        Do
            ' getWordInColumn fetches the word at the given column, and an empty result is taken
            ' as the end of the line.
            parameter = getWordInColumn(line, Index + 1)
            ' A line with nothing after its first word therefore leaves every option untouched and
            ' returns the empty string.
            If parameter = "" Then Exit Do   ' End of line reached
            ' Lowering the name makes matching case-insensitive, so CurrentDir, CURRENTDIR and
            ' currentdir all reach the same case below.
            value = getParameterName(parameter).ToLower
            ' A word whose name part comes back empty stops processing with an error quoting the
            ' whole word; options set by earlier words on the same line stay set.
            If value = "" Then Return "Missing value after parameter """ & parameter & """"
            ' The value is not lowered, so directory paths keep their case and setCheckBoxOption
            ' sees the text as written.
            optionname = getParameterValue(parameter)
            ' Names here are in lowered form. Several cases list two names so that either
            ' spelling, such as tlbnewproject and tlbnewwindow, sets the same control.
            Select Case value
                ' The directory must exist before anything changes, so a bad path leaves VPcurdir,
                ' the text box and the flag as they were.
                Case "currentdir", "cd"
                    ' An empty value is rejected here rather than passed on, since constructing a
                    ' DirectoryInfo from an empty path raises an ArgumentException.
                    If optionname = "" Then Return "Missing value after parameter """ & parameter & """"
                    dir = New DirectoryInfo(optionname)
                    If dir.Exists Then
                        ' VPcurdir gets the path exactly as written in the script, not a
                        ' normalized full path, and the Options text box is given the same text so
                        ' the two agree.
                        Main.VPcurdir = optionname
                        Options.txtCurrentDir.Text = Main.VPcurdir
                        ' Records that a script changed the directory; this function only ever
                        ' sets the flag and never clears it.
                        Main.CurrentDirChangedInScript = True
                    Else
                        ' The error message names whatever getExistingDirectory returns for the
                        ' given path, not the path as the script wrote it.
                        filename = getExistingDirectory(optionname)
                        Return "Directory """ & filename & """ does not exist"
                    End If
                ' The default data extension is copied into the text box with no check at all, so
                ' any text given is accepted as it stands.
                Case "defdataext"
                    Options.txtDefaultDataExt.Text = optionname
                Case "panstep"
                    ' Accepts whole numbers from 1 to 100. OrElse short-circuits, so Integer.Parse
                    ' runs only after TryParse has succeeded and cannot throw a FormatException on
                    ' text such as abc or 12.5.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < 1 OrElse Integer.Parse(optionname) > 100 _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    ' Writing back the parsed number normalizes the text: " +050 " parses to 50,
                    ' and the combo box then shows 50.
                    Options.cmbPanFactor.Text = Integer.Parse(optionname).ToString
                Case "zoomstep"
                    ' Zoom steps must be from 101 to 1000. For example, 150 is accepted, while 100
                    ' fails the lower bound and returns the wrong-value message quoting zoomstep.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < 101 OrElse Integer.Parse(optionname) > 1000 _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    Options.cmbZoomFactor.Text = Integer.Parse(optionname).ToString
                Case "unitwrapper"
                    ' The allowed range follows the combo box contents: with four items only 0 to
                    ' 3 pass, and an empty list rejects every value. This keeps the SelectedIndex
                    ' assignment below from throwing ArgumentOutOfRangeException.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < 0 OrElse Integer.Parse(optionname) > Options.cmbUnitWrapper.Items.Count - 1 _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    ' Selects by position; the check above has already confirmed that the index
                    ' exists in the list.
                    Options.cmbUnitWrapper.SelectedIndex = Integer.Parse(optionname)
                Case "decplaces"
                    ' Same index check against the item count as unitwrapper, here choosing an
                    ' entry of the automatic decimal places list by its position.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < 0 OrElse Integer.Parse(optionname) > Options.cmbAutoDecimalPlaces.Items.Count - 1 _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    Options.cmbAutoDecimalPlaces.SelectedIndex = Integer.Parse(optionname)
                Case "minxgridpix"
                    ' Bounds come from the control's own Minimum and Maximum, so the range follows
                    ' whatever the control is set to, and the Value assignment below stays within
                    ' what the control accepts.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < Options.nudMinGridDistX.Minimum OrElse Integer.Parse(optionname) > Options.nudMinGridDistX.Maximum _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    ' Because of the bound check just above, the value assigned cannot fall
                    ' outside the control's Minimum and Maximum.
                    Options.nudMinGridDistX.Value = Integer.Parse(optionname)
                Case "minygridpix"
                    ' Same check as minxgridpix, bounded by the Y control's own Minimum and
                    ' Maximum.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < Options.nudMinGridDistY.Minimum OrElse Integer.Parse(optionname) > Options.nudMinGridDistY.Maximum _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    Options.nudMinGridDistY.Value = Integer.Parse(optionname)
                Case "xycontextmenu"
                    ' Index check against the item count, as for unitwrapper; the number selects a
                    ' list position, not an entry's text.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < 0 OrElse Integer.Parse(optionname) > Options.cmbXYgraphContextMenu.Items.Count - 1 _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    Options.cmbXYgraphContextMenu.SelectedIndex = Integer.Parse(optionname)
                Case "digixsteepness"
                    ' Bounded by the control's Minimum and Maximum in the same way as the grid
                    ' distance options.
                    If Not Integer.TryParse(optionname, Nothing) OrElse Integer.Parse(optionname) < Options.nudDigiWordXSteep.Minimum OrElse Integer.Parse(optionname) > Options.nudDigiWordXSteep.Maximum _
                        Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                    Options.nudDigiWordXSteep.Value = Integer.Parse(optionname)
                Case "tlbloadscript"
                    ' Every check box option follows this pattern: setCheckBoxOption is given the
                    ' control and the raw value, and a False result ends the function with a
                    ' wrong-value message quoting both the value and the lowered name.
                    If Not setCheckBoxOption(Options.ckbButLoadScript, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbsavescript"
                    If Not setCheckBoxOption(Options.ckbButSaveScript, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Both names set ckbButNewWindow, so a script using either spelling gets the same
                ' result; the message quotes whichever name the script used.
                Case "tlbnewproject", "tlbnewwindow"
                    If Not setCheckBoxOption(Options.ckbButNewWindow, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Same pairing of two names onto one control as the entry above, here for
                ' ckbButCloseWindow.
                Case "tlbcloseproject", "tlbclosewindow"
                    If Not setCheckBoxOption(Options.ckbButCloseWindow, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbaddgraph"
                    If Not setCheckBoxOption(Options.ckbButAddGraph, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbdeletegraph"
                    If Not setCheckBoxOption(Options.ckbButDeleteGraph, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbmovegraphleft"
                    If Not setCheckBoxOption(Options.ckbButGraphLeft, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbmovegraphright"
                    If Not setCheckBoxOption(Options.ckbButGraphRight, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbautoscale"
                    If Not setCheckBoxOption(Options.ckbButAutoscale, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbzoomout"
                    If Not setCheckBoxOption(Options.ckbButZoomOut, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbzoomin"
                    If Not setCheckBoxOption(Options.ckbButZoomIn, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbpreviousarea"
                    If Not setCheckBoxOption(Options.ckbButPrevious, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbnextarea"
                    If Not setCheckBoxOption(Options.ckbButNext, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbredraw"
                    If Not setCheckBoxOption(Options.ckbButRedraw, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbcopyclip"
                    If Not setCheckBoxOption(Options.ckbButCopy, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbsavebitmap"
                    If Not setCheckBoxOption(Options.ckbButSaveBitmap, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbprintbitmap"
                    If Not setCheckBoxOption(Options.ckbButPrint, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlblinewidth"
                    If Not setCheckBoxOption(Options.ckbButLineWidth, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbconnectstyle"
                    If Not setCheckBoxOption(Options.ckbButConnectStyle, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbmarksize"
                    If Not setCheckBoxOption(Options.ckbButMarkSize, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbmarktype"
                    If Not setCheckBoxOption(Options.ckbButMarkType, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlblegendpos"
                    If Not setCheckBoxOption(Options.ckbButLegendPos, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbfontsize"
                    If Not setCheckBoxOption(Options.ckbButFontSize, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlblegendcol"
                    If Not setCheckBoxOption(Options.ckbButLegendCol, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbgridsetting"
                    If Not setCheckBoxOption(Options.ckbButGrid, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbloadcurve"
                    If Not setCheckBoxOption(Options.ckbButLoadCurve, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbshowcurves"
                    If Not setCheckBoxOption(Options.ckbButShowCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbshownotes"
                    If Not setCheckBoxOption(Options.ckbButShowNotes, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "tlbcurvetracers"
                    If Not setCheckBoxOption(Options.ckbButCurveCursors, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' The options from here on use the same helper and the same error text as the tlb
                ' group above; only the target control differs.
                Case "autofirst"
                    If Not setCheckBoxOption(Options.ckbAutoFirstCurve, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "autosub"
                    If Not setCheckBoxOption(Options.ckbAutoSubsequentCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "autoedit"
                    If Not setCheckBoxOption(Options.ckbAutoCurveEditing, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "autorelsingle"
                    If Not setCheckBoxOption(Options.ckbAutoScaleReloadSingleCurve, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "autorelall"
                    If Not setCheckBoxOption(Options.ckbAutoScaleReloadAllCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "autorelauto"
                    If Not setCheckBoxOption(Options.ckbAutoScaleAutoReloadCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "relativefilepaths"
                    ' Changes only the check box; no stored paths are rewritten by this function
                    ' when the setting flips.
                    If Not setCheckBoxOption(Options.ckbRelPathCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "ignorecorruptdata"
                    If Not setCheckBoxOption(Options.ckbIgnoreCorruptDataLines, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "savewindowsize"
                    If Not setCheckBoxOption(Options.ckbSaveWindowSize, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "savewindowloc"
                    If Not setCheckBoxOption(Options.ckbSaveWindowLoc, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Two names map to ckbSaveSessionOptions, so a line using either one sets the same
                ' control.
                Case "savesessionoptions", "saveviewoptions"
                    If Not setCheckBoxOption(Options.ckbSaveSessionOptions, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "savefreezestate"
                    If Not setCheckBoxOption(Options.ckbSaveFreezeState, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "savecursors"
                    If Not setCheckBoxOption(Options.ckbSaveCursors, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "usecurveheaders"
                    If Not setCheckBoxOption(Options.ckbUseCurveHeaders, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "dandallcolumns"
                    If Not setCheckBoxOption(Options.ckbDandDallColumns, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "countupmarkers"
                    If Not setCheckBoxOption(Options.ckbCountUpMarkers, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "rowstart0"
                    If Not setCheckBoxOption(Options.ckbRowStart0, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "considerrangeaxisscale"
                    If Not setCheckBoxOption(Options.ckbAutoAxisScalingAbsolute, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "maxgraphwithoutlabels"
                    If Not setCheckBoxOption(Options.ckbMaxGraphAreaNoLabels, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "askdeletesample"
                    If Not setCheckBoxOption(Options.ckbAskBeforeDeleteSample, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "askdeletecurve"
                    If Not setCheckBoxOption(Options.ckbAskBeforeDeleteCurve, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "askdeletegraph"
                    If Not setCheckBoxOption(Options.ckbAskBeforeDeleteGraph, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Two names again share one control, ckbAskBeforeCloseWindow; either spelling sets
                ' it.
                Case "askcloseproject", "askclosewindow"
                    If Not setCheckBoxOption(Options.ckbAskBeforeCloseWindow, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "askexitprogram"
                    If Not setCheckBoxOption(Options.ckbAskBeforeExitProgram, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "askreloadcurve"
                    If Not setCheckBoxOption(Options.ckbAskBeforeReloadCurve, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "asknewsession"
                    If Not setCheckBoxOption(Options.ckbAskBeforeLoadNew, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "suppresspan"
                    If Not setCheckBoxOption(Options.ckbNoPanExtension, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "suppresssizechange"
                    If Not setCheckBoxOption(Options.ckbNoSizeChangeExtension, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "fastcurvedraw"
                    If Not setCheckBoxOption(Options.ckbFastCurveDraw, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "enablesmoothing"
                    If Not setCheckBoxOption(Options.ckbSmoothCurves, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "enablecleartype"
                    If Not setCheckBoxOption(Options.ckbClearType, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "synchxmargins"
                    If Not setCheckBoxOption(Options.ckbSynchXmargins, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "applyfontsizetonotes"
                    If Not setCheckBoxOption(Options.ckbApplyFontSizeToNotes, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Both the singular cursorlabel and the plural cursors spellings reach
                ' ckbApplyFontSizeToCursorLabels.
                Case "applyfontsizetocursorlabel", "applyfontsizetocursors"
                    If Not setCheckBoxOption(Options.ckbApplyFontSizeToCursorLabels, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' The cursorlength and cursorsize spellings both reach
                ' ckbApplyFontSizeToCursorLength.
                Case "applyfontsizetocursorlength", "applyfontsizetocursorsize"
                    If Not setCheckBoxOption(Options.ckbApplyFontSizeToCursorLength, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "applylinewidthtocursorwidth"
                    If Not setCheckBoxOption(Options.ckbApplyLineWidthToCursorWidth, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "digiholdlast"
                    If Not setCheckBoxOption(Options.ckbDigiHoldLastSample, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "digiboldlow"
                    If Not setCheckBoxOption(Options.ckbDigiBoldLow, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "digileadingzeros"
                    If Not setCheckBoxOption(Options.ckbDigiShowLeadingZeros, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "digishowbase"
                    If Not setCheckBoxOption(Options.ckbDigiShowBase, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "digiautodecwordfont"
                    If Not setCheckBoxOption(Options.ckbDigiAutoDecreaseWordFont, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "suppresszoom"
                    If Not setCheckBoxOption(Options.ckbNoZoomExtension, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "redrawsizechange"
                    If Not setCheckBoxOption(Options.ckbRedrawSizeChange, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "redrawwhileresize"
                    If Not setCheckBoxOption(Options.ckbRedrawWhileResize, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "redrawproperties"
                    If Not setCheckBoxOption(Options.ckbRedrawPropertiesClosed, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "redrawpropchanged"
                    If Not setCheckBoxOption(Options.ckbRedrawPropertiesChanged, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "graphproptaskbar"
                    If Not setCheckBoxOption(Options.ckbGraphPropTaskbar, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "cursorproptaskbar"
                    If Not setCheckBoxOption(Options.ckbCursorPropTaskBar, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "graphpropontop"
                    If Not setCheckBoxOption(Options.ckbGraphPropOnTop, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "cursorpropontop"
                    If Not setCheckBoxOption(Options.ckbCursorPropOnTop, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "showscriptprogress"
                    If Not setCheckBoxOption(Options.ckbShowScriptProgress, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "showmousecoordinates"
                    If Not setCheckBoxOption(Options.ckbShowMouseCoordinates, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "smartselectcursorproptab"
                    If Not setCheckBoxOption(Options.ckbSmartSelectCursorPropertiesTab, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "mousewheelcenters"
                    If Not setCheckBoxOption(Options.ckbMouseWheelCenters, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                Case "rememberdialogpositions"
                    If Not setCheckBoxOption(Options.ckbRememberDialogPosition, optionname) Then Return "Wrong value """ & optionname & """ for parameter """ & value & """"
                ' Any name not listed above, including a misspelling, ends processing here. For
                ' example, a word whose name is PanStepp is reported as unknown parameter
                ' panstepp, in its lowered form.
                Case Else
                    Return "Unknown parameter """ & value & """"
            End Select
            ' Reached only when the word was applied. For instance, a line with three option words
            ' after the first makes three passes and then a fourth that reads an empty word and
            ' exits.
            Index += 1
        Loop
    End Function

End Module
