' Writes the state of the Options dialog, together with the color list and window state of the
' main form, to a text file as a sequence of script commands. The single method saveOptionsToDisk
' opens the given path and writes records. Each record starts with a keyword such as setoption,
' curvedefault, graphdefault, windowdefault, cursordefault, colordef or setapplication, followed
' by space-separated key=value pairs. The method closes the writer at the end. It reads controls
' on this form and on My.Forms.Main directly, so both forms must hold the values to be saved at
' the moment of the call.
Imports System.IO

Partial Public Class Options
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''''''
    'Creates the default ini file
    Private Sub saveOptionsToDisk(ByVal file As String)
        ' This constructor creates the file or overwrites an existing one, and writes code page
        ' 1252, the encoding scripts are read with.
        Dim sw As New StreamWriter(file, False, System.Text.Encoding.GetEncoding(1252))
        ' Loop counter used only by the color definition loop near the end.
        Dim i As Integer

        ' The first record is written without a leading newline. Every later record begins with
        ' vbNewLine, so records are separated rather than terminated until the explicit WriteLine
        ' after the color list. Free text such as the current directory is enclosed in Chr(34)
        ' quotes, while flags and numbers are written bare.
        sw.Write("setoption")

        'current directory
        sw.Write(" currentdir=" & Chr(34) & CurDir.ToString & Chr(34))

        'relative file paths
        sw.Write(vbNewLine & "setoption")
        ' Several key=value pairs share one setoption line, each preceded by a single space. Each
        ' checkbox becomes the literal yes or no through IIf; for example, a checked
        ' ckbRelPathCurves yields the token relativefilepaths=yes.
        sw.Write(" relativefilepaths=" & IIf(ckbRelPathCurves.Checked, "yes", "no"))

        'ignore corrupt data lines
        sw.Write(" ignorecorruptdata=" & IIf(ckbIgnoreCorruptDataLines.Checked, "yes", "no"))

        'save window size
        sw.Write(vbNewLine & "setoption")
        ' Window size, window location, session options and freeze state are grouped into one
        ' setoption record of four yes/no pairs.
        sw.Write(" savewindowsize=" & IIf(ckbSaveWindowSize.Checked, "yes", "no"))

        'save window location
        sw.Write(" savewindowloc=" & IIf(ckbSaveWindowLoc.Checked, "yes", "no"))

        'save sessional options
        sw.Write(" savesessionoptions=" & IIf(ckbSaveSessionOptions.Checked, "yes", "no"))

        'save freeze state
        sw.Write(" savefreezestate=" & IIf(ckbSaveFreezeState.Checked, "yes", "no"))

        'save cursors
        sw.Write(vbNewLine & "setoption")
        ' Cursor, curve header, column, marker and row-start flags form this record. The record
        ' after it mixes value kinds: defdataext and decplaces copy the text shown in their
        ' controls, while unitwrapper stores the combo's SelectedIndex, which is -1 when nothing
        ' is selected.
        sw.Write(" savecursors=" & IIf(ckbSaveCursors.Checked, "yes", "no"))

        'use curve headers
        sw.Write(" usecurveheaders=" & IIf(ckbUseCurveHeaders.Checked, "yes", "no"))

        'dand all columns
        sw.Write(" dandallcolumns=" & IIf(ckbDandDallColumns.Checked, "yes", "no"))

        'automatically count up markers
        sw.Write(" countupmarkers=" & IIf(ckbCountUpMarkers.Checked, "yes", "no"))

        'always start at row 0
        sw.Write(" rowstart0=" & IIf(ckbRowStart0.Checked, "yes", "no"))

        'save defaults
        sw.Write(vbNewLine & "setoption")

        'default data file extension
        sw.Write(" defdataext=" & txtDefaultDataExt.Text)

        'unit wrapper
        sw.Write(" unitwrapper=" & cmbUnitWrapper.SelectedIndex.ToString)

        'general decimal places
        sw.Write(" decplaces=" & cmbAutoDecimalPlaces.Text)

        'maximize graph area when no labels are displayed
        sw.Write(vbNewLine & "setoption")
        ' Display and taskbar flags. considerrangeaxisscale takes its value from
        ' ckbAutoAxisScalingAbsolute, so the key name and the control name differ and have to be
        ' kept paired by hand when either is renamed.
        sw.Write(" maxgraphwithoutlabels=" & IIf(ckbMaxGraphAreaNoLabels.Checked, "yes", "no"))

        'graph properties in taskbar
        sw.Write(" graphproptaskbar=" & IIf(ckbGraphPropTaskbar.Checked, "yes", "no"))

        'cursor properties in taskbar
        sw.Write(" cursorproptaskbar=" & IIf(ckbCursorPropTaskBar.Checked, "yes", "no"))

        'graph properties on top
        sw.Write(" graphpropontop=" & IIf(ckbGraphPropOnTop.Checked, "yes", "no"))

        'cursor properties on top
        sw.Write(" cursorpropontop=" & IIf(ckbCursorPropOnTop.Checked, "yes", "no"))

        'consider range when auto-axis-scaling
        sw.Write(" considerrangeaxisscale=" & IIf(ckbAutoAxisScalingAbsolute.Checked, "yes", "no"))

        'show script progress
        sw.Write(vbNewLine & "setoption")
        ' Script progress and mouse behaviour flags. xycontextmenu at the end stores the context
        ' menu combo's index rather than its text, so a saved number only matches the intended
        ' entry while the combo's item order stays the same.
        sw.Write(" showscriptprogress=" & IIf(ckbShowScriptProgress.Checked, "yes", "no"))

        'show mouse coordinates
        sw.Write(" showmousecoordinates=" & IIf(ckbShowMouseCoordinates.Checked, "yes", "no"))

        'show cursor properties tab for cursor
        sw.Write(" smartselectcursorproptab=" & IIf(ckbSmartSelectCursorPropertiesTab.Checked, "yes", "no"))

        'mouse wheel centers window
        sw.Write(" mousewheelcenters=" & IIf(ckbMouseWheelCenters.Checked, "yes", "no"))

        'right mouse click context menu
        sw.Write(" xycontextmenu=" & cmbXYgraphContextMenu.SelectedIndex.ToString)

        'save and remember dialog position
        sw.Write(vbNewLine & "setoption")
        ' Dialog position and confirmation prompt flags are split over two setoption records of
        ' four keys each.
        sw.Write(" rememberdialogpositions=" & IIf(ckbRememberDialogPosition.Checked, "yes", "no"))

        'ask before deleting sample
        sw.Write(" askdeletesample=" & IIf(ckbAskBeforeDeleteSample.Checked, "yes", "no"))

        'ask before deleting curve
        sw.Write(" askdeletecurve=" & IIf(ckbAskBeforeDeleteCurve.Checked, "yes", "no"))

        'ask before deleting graph
        sw.Write(" askdeletegraph=" & IIf(ckbAskBeforeDeleteGraph.Checked, "yes", "no"))

        'ask before closing window
        sw.Write(vbNewLine & "setoption")
        sw.Write(" askclosewindow=" & IIf(ckbAskBeforeCloseWindow.Checked, "yes", "no"))

        'ask before exiting the program
        sw.Write(" askexitprogram=" & IIf(ckbAskBeforeExitProgram.Checked, "yes", "no"))

        'ask before reloading curve
        sw.Write(" askreloadcurve=" & IIf(ckbAskBeforeReloadCurve.Checked, "yes", "no"))

        'ask before loading a new session
        sw.Write(" asknewsession=" & IIf(ckbAskBeforeLoadNew.Checked, "yes", "no"))

        'pan and zoom factors
        sw.Write(vbNewLine & "setoption")
        ' Pan and zoom steps are saved as the text shown in their combo boxes, not as indexes; a
        ' combo displaying 10 gives panstep=10.
        sw.Write(" panstep=" & cmbPanFactor.Text)
        sw.Write(" zoomstep=" & cmbZoomFactor.Text)

        'grid and tick distance
        sw.Write(" minxgridpix=" & nudMinGridDistX.Value.ToString)
        ' The minimum grid distances come from numeric up-down controls, whose Decimal Value is
        ' written through ToString.
        sw.Write(" minygridpix=" & nudMinGridDistY.Value.ToString)

        'fast curve draw
        sw.Write(vbNewLine & "setoption")
        ' Drawing flags: fast drawing, smoothing, ClearType text and x-margin synchronisation
        ' share one record.
        sw.Write(" fastcurvedraw=" & IIf(ckbFastCurveDraw.Checked, "yes", "no"))

        'smooth curves
        sw.Write(" enablesmoothing=" & IIf(ckbSmoothCurves.Checked, "yes", "no"))

        'clear type
        sw.Write(" enablecleartype=" & IIf(ckbClearType.Checked, "yes", "no"))

        'synchronize x-margins
        sw.Write(" synchxmargins=" & IIf(ckbSynchXmargins.Checked, "yes", "no"))

        'apply font size to notes
        sw.Write(vbNewLine & "setoption")
        ' Four flags deciding whether font size and line width settings also apply to notes and
        ' cursors.
        sw.Write(" applyfontsizetonotes=" & IIf(ckbApplyFontSizeToNotes.Checked, "yes", "no"))

        'apply font size to cursor label
        sw.Write(" applyfontsizetocursorlabel=" & IIf(ckbApplyFontSizeToCursorLabels.Checked, "yes", "no"))

        'apply font size to cursor length
        sw.Write(" applyfontsizetocursorlength=" & IIf(ckbApplyFontSizeToCursorLength.Checked, "yes", "no"))

        'apply line width to cursor width
        sw.Write(" applylinewidthtocursorwidth=" & IIf(ckbApplyLineWidthToCursorWidth.Checked, "yes", "no"))

        'hold last sample
        sw.Write(vbNewLine & "setoption")
        ' This is the longest setoption line. It holds the digital display flags, the word X
        ' steepness from an up-down control, and the three extension suppression flags, with no
        ' new keyword between them.
        sw.Write(" digiholdlast=" & IIf(ckbDigiHoldLastSample.Checked, "yes", "no"))

        'bold low
        sw.Write(" digiboldlow=" & IIf(ckbDigiBoldLow.Checked, "yes", "no"))

        'show leading zeros
        sw.Write(" digileadingzeros=" & IIf(ckbDigiShowLeadingZeros.Checked, "yes", "no"))

        'show base
        sw.Write(" digishowbase=" & IIf(ckbDigiShowBase.Checked, "yes", "no"))

        'Auto-decrease word font
        sw.Write(" digiautodecwordfont=" & IIf(ckbDigiAutoDecreaseWordFont.Checked, "yes", "no"))

        'Word X-Steepness
        sw.Write(" digixsteepness=" & nudDigiWordXSteep.Value.ToString)

        'Extension protection
        sw.Write(" suppresspan=" & IIf(ckbNoPanExtension.Checked, "yes", "no"))
        sw.Write(" suppresszoom=" & IIf(ckbNoZoomExtension.Checked, "yes", "no"))
        sw.Write(" suppresssizechange=" & IIf(ckbNoSizeChangeExtension.Checked, "yes", "no"))

        'auto axis scaling
        sw.Write(vbNewLine & "setoption")
        ' Auto axis scaling flags, one per case: first curve, subsequent curves, curve editing and
        ' the three reload cases.
        sw.Write(" autofirst=" & IIf(ckbAutoFirstCurve.Checked, "yes", "no"))
        sw.Write(" autosub=" & IIf(ckbAutoSubsequentCurves.Checked, "yes", "no"))
        sw.Write(" autoedit=" & IIf(ckbAutoCurveEditing.Checked, "yes", "no"))
        sw.Write(" autorelsingle=" & IIf(ckbAutoScaleReloadSingleCurve.Checked, "yes", "no"))
        sw.Write(" autorelall=" & IIf(ckbAutoScaleReloadAllCurves.Checked, "yes", "no"))
        sw.Write(" autorelauto=" & IIf(ckbAutoScaleAutoReloadCurves.Checked, "yes", "no"))

        'redraw options
        sw.Write(vbNewLine & "setoption")
        ' Redraw triggers: size change, during resize, when properties close, and when properties
        ' change.
        sw.Write(" redrawsizechange=" & IIf(ckbRedrawSizeChange.Checked, "yes", "no"))
        sw.Write(" redrawwhileresize=" & IIf(ckbRedrawWhileResize.Checked, "yes", "no"))
        sw.Write(" redrawproperties=" & IIf(ckbRedrawPropertiesClosed.Checked, "yes", "no"))
        sw.Write(" redrawpropchanged=" & IIf(ckbRedrawPropertiesChanged.Checked, "yes", "no"))

        'tool bar options
        sw.Write(vbNewLine & "setoption")
        ' Toolbar button flags are written four per setoption record, except the fifth and sixth
        ' records, which take seven and six keys. The line count therefore does not follow
        ' directly from the button count.
        sw.Write(" tlbloadscript=" & IIf(ckbButLoadScript.Checked, "yes", "no"))
        sw.Write(" tlbsavescript=" & IIf(ckbButSaveScript.Checked, "yes", "no"))
        sw.Write(" tlbnewwindow=" & IIf(ckbButNewWindow.Checked, "yes", "no"))
        sw.Write(" tlbclosewindow=" & IIf(ckbButCloseWindow.Checked, "yes", "no"))
        sw.Write(vbNewLine & "setoption")
        sw.Write(" tlbaddgraph=" & IIf(ckbButAddGraph.Checked, "yes", "no"))
        sw.Write(" tlbdeletegraph=" & IIf(ckbButDeleteGraph.Checked, "yes", "no"))
        sw.Write(" tlbmovegraphleft=" & IIf(ckbButGraphLeft.Checked, "yes", "no"))
        sw.Write(" tlbmovegraphright=" & IIf(ckbButGraphRight.Checked, "yes", "no"))
        sw.Write(vbNewLine & "setoption")
        sw.Write(" tlbautoscale=" & IIf(ckbButAutoscale.Checked, "yes", "no"))
        sw.Write(" tlbzoomout=" & IIf(ckbButZoomOut.Checked, "yes", "no"))
        sw.Write(" tlbzoomin=" & IIf(ckbButZoomIn.Checked, "yes", "no"))
        sw.Write(" tlbpreviousarea=" & IIf(ckbButPrevious.Checked, "yes", "no"))
        sw.Write(vbNewLine & "setoption")
        sw.Write(" tlbnextarea=" & IIf(ckbButNext.Checked, "yes", "no"))
        sw.Write(" tlbredraw=" & IIf(ckbButRedraw.Checked, "yes", "no"))
        sw.Write(" tlbcopyclip=" & IIf(ckbButCopy.Checked, "yes", "no"))
        sw.Write(" tlbsavebitmap=" & IIf(ckbButSaveBitmap.Checked, "yes", "no"))
        sw.Write(vbNewLine & "setoption")
        sw.Write(" tlbprintbitmap=" & IIf(ckbButPrint.Checked, "yes", "no"))
        sw.Write(" tlblinewidth=" & IIf(ckbButLineWidth.Checked, "yes", "no"))
        sw.Write(" tlbconnectstyle=" & IIf(ckbButConnectStyle.Checked, "yes", "no"))
        sw.Write(" tlbmarksize=" & IIf(ckbButMarkSize.Checked, "yes", "no"))
        sw.Write(" tlbmarktype=" & IIf(ckbButMarkType.Checked, "yes", "no"))
        sw.Write(" tlblegendpos=" & IIf(ckbButLegendPos.Checked, "yes", "no"))
        sw.Write(" tlbfontsize=" & IIf(ckbButFontSize.Checked, "yes", "no"))
        sw.Write(vbNewLine & "setoption")
        sw.Write(" tlblegendcol=" & IIf(ckbButLegendCol.Checked, "yes", "no"))
        sw.Write(" tlbgridsetting=" & IIf(ckbButGrid.Checked, "yes", "no"))
        sw.Write(" tlbloadcurve=" & IIf(ckbButLoadCurve.Checked, "yes", "no"))
        sw.Write(" tlbshowcurves=" & IIf(ckbButShowCurves.Checked, "yes", "no"))
        sw.Write(" tlbshownotes=" & IIf(ckbButShowNotes.Checked, "yes", "no"))
        sw.Write(" tlbcurvetracers=" & IIf(ckbButCurveCursors.Checked, "yes", "no"))

        'curve default
        sw.Write(vbNewLine & "curvedefault")
        ' Curve defaults. Line width and mark size are stored as displayed text, while mark type
        ' and mark frequency are stored as zero-based indexes.
        sw.Write(" linewidth=" & cmbLineWidth.Text)
        sw.Write(" marksize=" & cmbMarkSize.Text)
        sw.Write(" marktype=" & cmbMarkType.SelectedIndex.ToString)
        sw.Write(" markfreq=" & cmbMarkFreq.SelectedIndex.ToString)
        sw.Write(" marktrans=" & IIf(ckbTransparentMarkers.Checked, "yes", "no"))
        sw.Write(vbNewLine & "curvedefault")
        sw.Write(" visible=" & IIf(ckbCurveVisible.Checked, "yes", "no"))
        sw.Write(" inlegend=" & IIf(ckbShowCurveInLegend.Checked, "yes", "no"))
        sw.Write(" backtrace=" & IIf(ckbCurveBacktrace.Checked, "yes", "no"))
        sw.Write(" forwardtrace=" & IIf(ckbCurveForwardtrace.Checked, "yes", "no"))
        sw.Write(" verticaltrace=" & IIf(ckbCurveVerticaltrace.Checked, "yes", "no"))
        sw.Write(vbNewLine & "curvedefault")
        sw.Write(" connect=" & cmbConnect.SelectedIndex.ToString)
        sw.Write(" clip=" & cmbClip.SelectedIndex.ToString)
        ' Unlike connect and clip, the digital display type is saved as SelectedIndex + 1. The
        ' first item therefore becomes 1, and an unselected combo (index -1) becomes 0. The
        ' threshold is copied from its text box with no numeric check.
        sw.Write(" digidisplay=" & (cmbDigitalDisplayType.SelectedIndex + 1).ToString)
        sw.Write(" digithresh=" & txtDigitalThreshold.Text)

        'note default
        sw.Write(vbNewLine & "notedefault")
        ' All note defaults fit on one notedefault record.
        sw.Write(" visible=" & IIf(ckbNoteVisible.Checked, "yes", "no"))
        sw.Write(" italic=" & IIf(ckbNoteItalic.Checked, "yes", "no"))
        sw.Write(" transparent=" & IIf(ckbNoteTransparent.Checked, "yes", "no"))
        sw.Write(" arrow=" & IIf(ckbNoteShowArrow.Checked, "yes", "no"))
        sw.Write(" useco=" & IIf(ckbNoteUseCoordinates.Checked, "yes", "no"))
        sw.Write(" fontsize=" & cmbNoteFontSize.Text)
        ' Orientation is shifted by one, like the digital display type, so index 0 is written as
        ' orientation=1.
        sw.Write(" orientation=" & (cmbNoteOrientation.SelectedIndex + 1).ToString)

        'graph defaults
        sw.Write(vbNewLine & "graphdefault")
        ' Only indexes 0 and 1 produce a type token. Any other value, including -1 for no
        ' selection, leaves type out, and the record continues directly with title.
        Select Case cmbGraphType.SelectedIndex
            Case 0
                sw.Write(" type=analog")
            Case 1
                sw.Write(" type=digital")
        End Select
        ' Title, headline, axis labels and units are free text and, unlike the numeric fields, are
        ' enclosed in Chr(34) quotes.
        sw.Write(" title=" & Chr(34) & txtTitle.Text & Chr(34))
        sw.Write(" headline=" & Chr(34) & txtHeadline.Text & Chr(34))
        sw.Write(" xlabel=" & Chr(34) & txtXlabel.Text & Chr(34))
        sw.Write(" xunit=" & Chr(34) & txtXunit.Text & Chr(34))

        'continue graph defaults
        sw.Write(vbNewLine & "graphdefault")
        sw.Write(" ylabel=" & Chr(34) & txtYlabel.Text & Chr(34))
        sw.Write(" yunit=" & Chr(34) & txtYunit.Text & Chr(34))
        sw.Write(vbNewLine & "graphdefault")
        sw.Write(" verticalylabel=" & IIf(ckbVerticalYlabel.Checked, "yes", "no"))
        sw.Write(" labelaxisends=" & IIf(ckbLabelsAtAxisEnds.Checked, "yes", "no"))
        sw.Write(" majorhgrid=" & IIf(ckbMajorHgrid.Checked, "yes", "no"))
        sw.Write(" minorhgrid=" & IIf(ckbMinorHgrid.Checked, "yes", "no"))
        sw.Write(" majorvgrid=" & IIf(ckbMajorVgrid.Checked, "yes", "no"))
        sw.Write(" minorvgrid=" & IIf(ckbMinorVgrid.Checked, "yes", "no"))

        'continue graph defaults
        sw.Write(vbNewLine & "graphdefault")
        ' Grid line widths are taken from the displayed combo text.
        sw.Write(" majorgridlinewidth=" & cmbMajorGridWidth.Text)
        sw.Write(" minorgridlinewidth=" & cmbMinorGridWidth.Text)
        sw.Write(vbNewLine & "graphdefault")
        sw.Write(" legend=" & IIf(ckbShowLegend.Checked, "yes", "no"))
        sw.Write(" prefix=" & IIf(ckbEngineering.Checked, "yes", "no"))
        sw.Write(" unitsataxis=" & IIf(ckbUnitsAtAxis.Checked, "yes", "no"))
        sw.Write(" invback=" & IIf(ckbInvertBackground.Checked, "yes", "no"))
        sw.Write(" dashgrid=" & IIf(ckbGridStyleDashed.Checked, "yes", "no"))
        sw.Write(" framegraph=" & IIf(ckbFrameGraph.Checked, "yes", "no"))

        'continue graph defaults
        sw.Write(vbNewLine & "graphdefault")
        ' areaext stores the raw index, while legendpos is index + 1; for example, the third
        ' legend position (index 2) is written as legendpos=3. legendcol comes from an up-down
        ' control.
        sw.Write(" areaext=" & cmbAreaExtension.SelectedIndex.ToString)
        sw.Write(" legendpos=" & (cmbLegendPosition.SelectedIndex + 1).ToString)
        sw.Write(" legendcol=" & nudLegendColumns.Value.ToString)

        'continue graph defaults
        sw.Write(vbNewLine & "graphdefault")
        ' A range pair is written only when both ends pass IsNumeric. And evaluates both sides,
        ' and if either fails the whole xrange key is omitted. For example, 0 and 100 give
        ' xrange=0:100, while 0 and an empty box give no xrange at all.
        If IsNumeric(txtXmin.Text) And IsNumeric(txtXmax.Text) Then
            sw.Write(" xrange=" & txtXmin.Text & ":" & txtXmax.Text)
        End If
        If IsNumeric(txtYmin.Text) And IsNumeric(txtYmax.Text) Then
            sw.Write(" yrange=" & txtYmin.Text & ":" & txtYmax.Text)
        End If
        ' Log axis flags, with the y flag written before the x flag.
        sw.Write(vbNewLine & "graphdefault")
        sw.Write(" logy=" & IIf(ckbLogY.Checked, "yes", "no"))
        sw.Write(" logx=" & IIf(ckbLogX.Checked, "yes", "no"))
        sw.Write(vbNewLine & "graphdefault")
        ' Head, legend, label and axis font sizes as shown in their combos; axissize reads
        ' cmbGridFontSize.
        sw.Write(" headsize=" & cmbHeadFontSize.Text)
        sw.Write(" legendsize=" & cmbLegendFontSize.Text)
        sw.Write(" labelsize=" & cmbLabelFontSize.Text)
        sw.Write(" axissize=" & cmbGridFontSize.Text)

        'window defaults
        sw.Write(vbNewLine & "windowdefault")
        ' Window defaults: flags in the first record, then location and size pairs in their own
        ' record.
        sw.Write(" initial=" & IIf(ckbInitialWindow.Checked, "yes", "no"))
        sw.Write(" maximize=" & IIf(ckbMaximize.Checked, "yes", "no"))
        sw.Write(" hidesingletab=" & IIf(ckbHideSingleTab.Checked, "yes", "no"))
        sw.Write(" framelessfrozen=" & IIf(ckbFrozenWindowsFrameless.Checked, "yes", "no"))
        sw.Write(" freezeafterarrange=" & IIf(ckbFreezeWindowsAfterArrange.Checked, "yes", "no"))
        sw.Write(vbNewLine & "windowdefault")
        ' Location and size follow the same rule as the ranges. Each pair appears only if both of
        ' its text boxes are numeric, so this record may hold nothing but the windowdefault
        ' keyword.
        If IsNumeric(txtWindowX.Text) And IsNumeric(txtWindowY.Text) Then
            sw.Write(" location=" & txtWindowX.Text & ":" & txtWindowY.Text)
        End If
        If IsNumeric(txtWindowWidth.Text) And IsNumeric(txtWindowHeight.Text) Then
            sw.Write(" size=" & txtWindowWidth.Text & ":" & txtWindowHeight.Text)
        End If

        'write cursor default
        sw.Write(vbNewLine & "cursordefault")
        ' Cursor defaults, with the yes/no flags in the first record.
        sw.Write(" snaptosamples=" & IIf(ckbCursorSnapToSamples.Checked, "yes", "no"))
        sw.Write(" showlabel=" & IIf(ckbCursorShowLabel.Checked, "yes", "no"))
        sw.Write(" showsweep=" & IIf(ckbCursorShowSweep.Checked, "yes", "no"))
        sw.Write(" showsample=" & IIf(ckbCursorShowSample.Checked, "yes", "no"))
        sw.Write(" shownumber=" & IIf(ckbShowCursorNumber.Checked, "yes", "no"))
        sw.Write(" showcurve=" & IIf(ckbCursorShowCurveTitle.Checked, "yes", "no"))
        sw.Write(" autolabelloc=" & IIf(ckbCursorAutoLabelLoc.Checked, "yes", "no"))
        sw.Write(vbNewLine & "cursordefault")
        ' Length, width, both colors, label font size and digit count are copied as combo text.
        ' Only labelloc is an index, converted with CStr.
        sw.Write(" length=" & cmbCursorLength.Text)
        sw.Write(" width=" & cmbCursorWidth.Text)
        sw.Write(" color1=" & cmbCursor1Color.Text)
        sw.Write(" color2=" & cmbCursor2Color.Text)
        sw.Write(" labelloc=" & CStr(cmbCursorLabelLocation.SelectedIndex))
        sw.Write(" labelfontsize=" & cmbCursorLabelFontSize.Text)
        sw.Write(" labeldigits=" & cmbCursorLabelDigits.Text)

        'write the colors
        sw.Write(vbNewLine & "colorclearall")
        ' The color section starts with colorclearall and then writes one colordef line per entry
        ' of the main form's ColorList.
        Dim col As CurveColor
        ' Entries are numbered from 1 in list order: index 0 named red with RGB 255,0,0 becomes
        ' colordef 1 "red" 255 0 0. An empty list leaves colorclearall as the last line of the
        ' section.
        For i = 0 To My.Forms.Main.ColorList.Count - 1
            col = My.Forms.Main.ColorList.Item(i)
            sw.Write(vbNewLine & "colordef " & (i + 1).ToString & " " & Chr(34) & col.name & Chr(34) & " " & _
                col.color.R.ToString & " " & col.color.G.ToString & " " & col.color.B.ToString)
        Next i
        ' Ends the last open record. The setapplication lines that follow use WriteLine, so each
        ' sits on its own line.
        sw.WriteLine()

        'main application settings
        sw.WriteLine("setapplication showtoolbar=" & IIf(My.Forms.Main.menuSessionShowToolbar.Checked, "yes", "no"))
        ' These records read the live Main form, namely its toolbar and status bar menu check
        ' marks, not controls on this dialog.
        sw.WriteLine("setapplication showstatusbar=" & IIf(My.Forms.Main.menuSessionShowStatusbar.Checked, "yes", "no"))
        ' The size is the Main form's current Size, joined as width:height like the other pairs.
        ' maximize reflects whether WindowState is Maximized at the time of saving.
        sw.WriteLine("setapplication size=" & My.Forms.Main.Size.Width.ToString & ":" & My.Forms.Main.Size.Height.ToString & " maximize=" & IIf(My.Forms.Main.WindowState = FormWindowState.Maximized, "yes", "no").ToString)

        ' Closing flushes the StreamWriter's buffer; text written earlier may not reach the file
        ' until this call.
        sw.Close()
    End Sub

End Class
