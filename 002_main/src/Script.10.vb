' Writes an open plot window to a script as text command lines: an addwindow and setwindow line,
' then for each tab page an addgraph block with setgraph lines, addcurve and setcurve lines for
' each curve, and addnote and setnote lines for each note, optionally followed by setcursor1 and
' setcursor2 lines. saveWindowToScript drives the process, calling saveGraphToScript for each tab
' and then the three cursor writers in a fixed order. All methods share the caller's StreamWriter.
' Graph, curve, note and cursor lines start with vbCrLf and are left unterminated, so the next
' writer either appends attributes to the open line or starts a new one. Booleans are written as
' yes/no, and floating-point values are written with the invariant culture.
Imports main
Imports VBaddin
Partial Module Script
    'the "prefix" for command lines
    'same, but for iterated lines (only inside existing loop)

    Friend Sub saveGraphToScript(ByVal xygraph As XYplot, ByVal title As String, ByVal sw As System.IO.StreamWriter, Optional ByVal path As String = "")
        'a graph of windowX in windowY
        Dim curveIDX As Integer
        ' Reused: it first holds the graphics file path and then, inside the curve loop, each
        ' curve's data file path.
        Dim curvefile As String

        Dim note As Note
        Dim notetext As String
        Dim ex As Exception
        ' Invariant culture makes the decimal point always '.', e.g. 0.5 is written "0.5" and not
        ' "0,5" under a German locale, as the reader parses numbers with the invariant parseformat.
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        'invariant culture for numbers
        ' Relative paths are made against the script's folder, which is the folder the reader
        ' resolves them against; without a folder the current directory is used.
        If path = "" Then path = Main.VPcurdir

        ' Writes no leading line break, so the previous line must already be ended;
        ' saveWindowToScript calls WriteLine just before calling this method. The analog/digital
        ' type written here decides which curve settings follow further down.
        sw.Write(graphIndent & "addgraph ti=""" & title & """")
        sw.Write(" type=" & IIf(xygraph.gType = graphtype.analog, "analog", "digital"))

        With xygraph
            'GENERAL parameters
            'filename
            sw.Write(vbCrLf & graphIndent & "setgraph")
            ' GetFullPath throws on an empty or malformed path. For the graphics file such a
            ' failure is not fatal: gfxfile is written as an empty quoted string and saving goes
            ' on.
            Try
                ' When the relative-path option is checked, the full path is passed with the
                ' script folder to IO.RelativePath; otherwise the absolute path is written.
                If Options.ckbRelPathCurves.Checked Then
                    curvefile = IO.RelativePath(System.IO.Path.GetFullPath(.GraphicsFile), path)
                Else
                    curvefile = System.IO.Path.GetFullPath(.GraphicsFile)
                End If
            Catch ex
                curvefile = ""
            End Try
            sw.Write(" gfxfile=""" & curvefile & """")
            'labels for axes
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" xlabel=""" & .XLabel & """")
            sw.Write(" xunit=""" & .Xunit & """")
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" headline=""" & .Headline & """")
            sw.Write(" ylabel=""" & .YLabel & """")
            sw.Write(" yunit=""" & .Yunit & """")
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" verticalylabel=" & IIf(.VerticalYLabel, "yes", "no"))
            sw.Write(" labelaxisends=" & IIf(.LabelsAtAxisEnds, "yes", "no"))
            sw.Write(" legend=" & IIf(.EnableLegend, "yes", "no"))
            ' An integer count, so the current culture cannot change its text.
            sw.Write(" legendcol=" & .LegendColumns.ToString)
            sw.Write(" eng=" & IIf(.EnablePrefix, "yes", "no"))
            'GRIDS & GRAPH AREA
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" majorhgrid=" & IIf(.ShowMajorHGrid, "yes", "no"))
            sw.Write(" majorvgrid=" & IIf(.ShowMajorVGrid, "yes", "no"))
            sw.Write(" minorhgrid=" & IIf(.ShowMinorHGrid, "yes", "no"))
            sw.Write(" minorvgrid=" & IIf(.ShowMinorVGrid, "yes", "no"))
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" majorgridlinewidth=" & .MajorGridLineWidth.ToString)
            sw.Write(" minorgridlinewidth=" & .MinorGridLineWidth.ToString)
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" legendpos=" & .LegendPosition.ToString)
            sw.Write(" areaext=" & .AutogridExtension.ToString)
            sw.Write(" invback=" & IIf(.InvertBackground, "yes", "no"))
            sw.Write(" framegraph=" & IIf(.FrameGraph, "yes", "no"))
            sw.Write(" dashgrid=" & IIf(.GridDashed, "yes", "no"))
            'MIN-MAX / LOG/ SCALES
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" logx=" & IIf(.LogX, "yes", "no"))
            sw.Write(" logy=" & IIf(.LogY, "yes", "no"))
            ' Written as min:max, e.g. min 0 and max 10.5 give "xrange=0:10.5"; the invariant
            ' culture keeps the colon-separated pair unambiguous under locales that use a comma
            ' decimal.
            sw.Write(" xrange=" & .Xrange.min.ToString(ci) & ":" & .Xrange.max.ToString(ci))
            sw.Write(" yrange=" & .Yrange.min.ToString(ci) & ":" & .Yrange.max.ToString(ci))
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" xscale=")
            ' The auto flag takes precedence: the stored AxisScaleX value is written only when
            ' automatic scaling is off, otherwise just the word auto.
            If .AutoXaxisScale Then
                sw.Write("auto")
            Else
                sw.Write(.AxisScaleX.ToString(ci))
            End If
            sw.Write(" yscale=")
            If .AutoYaxisScale Then
                sw.Write("auto")
            Else
                sw.Write(.AxisScaleY.ToString(ci))
            End If
            'FONTS
            sw.Write(vbCrLf & graphIndent & "setgraph")
            sw.Write(" headsize=" & .HeadFontSize.ToString)
            sw.Write(" legendsize=" & .LegendFontSize.ToString)
            sw.Write(" labelsize=" & .LabelFontSize.ToString)
            sw.Write(" axissize=" & .GridFontSize.ToString)

            ' Curve and note lines use the graphItemIndent prefix, while graph lines use graphIndent.
            For curveIDX = 0 To .CurveList.Count - 1
                'add CURVES, set CURVE properties
                curvefile = .CurveList.Item(curveIDX).datafile
                ' Unlike the graphics file, a bad curve path aborts this method after a message
                ' box. The remaining curves and all notes are skipped, but saveWindowToScript
                ' still goes on with this tab's cursors and the following tabs.
                Try
                    If Options.ckbRelPathCurves.Checked Then
                        curvefile = IO.RelativePath(System.IO.Path.GetFullPath(curvefile), path)
                    Else
                        curvefile = System.IO.Path.GetFullPath(curvefile)
                    End If
                Catch ex
                    MsgBox("Curve filename """ & curvefile & """ is not valid, script file incomplete!")
                    Return
                End Try
                ' Produces e.g. addcurve "file" 1:2 for x column 1 and y column 2, each column
                ' written as an integer after the quoted path.
                sw.Write(vbCrLf & graphItemIndent & "addcurve """ & curvefile & """ " & _
                                        (.CurveList.Item(curveIDX).xcolumn).ToString & ":" & _
                                        (.CurveList.Item(curveIDX).ycolumn).ToString)
                sw.Write(vbCrLf & graphItemIndent & "setcurve")
                sw.Write(" title=""" & CStr(.CurveList.Item(curveIDX).title) & """")
                sw.Write(" visible=" & IIf(.CurveList.Item(curveIDX).visible, "yes", "no"))
                sw.Write(" inlegend=" & IIf(.CurveList.Item(curveIDX).inLegend, "yes", "no"))
                'LINE
                sw.Write(vbCrLf & graphItemIndent & "setcurve")
                sw.Write(" linewidth=" & (.CurveList.Item(curveIDX).linewidth).ToString)
                ' The stored colour number is written one higher, e.g. linecolorno 0 is written as
                ' color=1.
                sw.Write(" color=" & (.CurveList.Item(curveIDX).linecolorno + 1).ToString)
                ' Because gType is either analog or digital, exactly one of the two type-specific
                ' blocks is written for each curve.
                If .gType = graphtype.analog Then
                    'ONLY FOR ANALOG
                    sw.Write(vbCrLf & graphItemIndent & "setcurve")
                    sw.Write(" connect=" & .CurveList.Item(curveIDX).connect)
                    sw.Write(" backtrace=" & IIf(.CurveList.Item(curveIDX).backtrace, "yes", "no"))
                    sw.Write(" forwardtrace=" & IIf(.CurveList.Item(curveIDX).forwardtrace, "yes", "no"))
                    sw.Write(" verticaltrace=" & IIf(.CurveList.Item(curveIDX).verticaltrace, "yes", "no"))
                    sw.Write(" clip=" & .CurveList.Item(curveIDX).clip)
                    'MARKS
                    sw.Write(vbCrLf & graphItemIndent & "setcurve")
                    sw.Write(" marksize=" & .CurveList.Item(curveIDX).marksize.ToString)
                    sw.Write(" marktype=" & .CurveList.Item(curveIDX).marktype)
                    sw.Write(" markfreq=" & .CurveList.Item(curveIDX).markfreq)
                    sw.Write(" marktrans=" & IIf(.CurveList.Item(curveIDX).transpmarker, "yes", "no"))
                End If
                'if graph is digital
                If .gType = graphtype.digital Then
                    'ONLY FOR DIGITAL
                    sw.Write(vbCrLf & graphItemIndent & "setcurve")
                    ' Display type is written one higher than stored, like the colour; the
                    ' threshold is a floating-point value and uses the invariant culture.
                    sw.Write(" digidisplay=" & (.CurveList.Item(curveIDX).digiDisplayType + 1).ToString)
                    sw.Write(" digithresh=" & (.CurveList.Item(curveIDX).digiThreshold).ToString(ci))
                End If
            Next
            'NOTES
            For noteidx As Integer = 0 To .NoteList.Count - 1
                note = .NoteList.Item(noteidx)
                ' Only CR LF pairs are turned into the two characters \n, which keeps a multi-line
                ' note on a single script line.
                notetext = note.text.Replace(vbCrLf, "\n")
                sw.Write(vbCrLf & graphItemIndent & "addnote """ & CStr(note.title) & """ """ & CStr(notetext) & """")
                ' Reads the same item as note through NoteList, so it gives the same visible flag.
                sw.Write(vbCrLf & graphItemIndent & "setnote visible=" & IIf(.NoteList.Item(noteidx).visible, "yes", "no"))
                sw.Write(" transparent=" & IIf(note.transparent, "yes", "no"))
                sw.Write(" arrow=" & IIf(note.showarrow, "yes", "no"))
                sw.Write(" italic=" & IIf(note.italic, "yes", "no"))
                sw.Write(" useco=" & IIf(note.usecoordinates, "yes", "no"))
                ' Only one position pair is written: xco/yco when the note is placed by graph
                ' coordinates, otherwise xloc/yloc.
                If note.usecoordinates Then
                    sw.Write(vbCrLf & graphItemIndent & "setnote xco=" & note.xco.ToString(ci))
                    sw.Write(" yco=" & note.yco.ToString(ci))
                Else
                    sw.Write(vbCrLf & graphItemIndent & "setnote xloc=" & note.xloc.ToString(ci))
                    sw.Write(" yloc=" & note.yloc.ToString(ci))
                End If
                ' Appended to whichever position line was written just above.
                sw.Write(" orientation=" & .NoteList.Item(noteidx).orientation.ToString)
                sw.Write(" fontsize=" & .NoteList.Item(noteidx).fontsize.ToString)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Writes one window and all of its graph tabs; path is handed on to saveGraphToScript so that
    ''' curve and graphics paths can be made relative to the script folder.
    ''' </summary>
    Friend Sub saveWindowToScript(ByVal window As Child, ByVal sw As System.IO.StreamWriter, ByVal path As String)

        Dim tabIDX As Integer
        Dim xygraph As XYplot
        Dim tab As xyPlotTab

        ' The addwindow line is ended here, while setwindow stays open so that the first graph's
        ' WriteLine ends it.
        sw.WriteLine("addwindow ti=""" & window.Text & """")
        sw.Write("setwindow")
        ' Location and size are written only in the Normal state, because a minimized or maximized
        ' form does not report its normal placement; maximize is written in every state.
        If window.WindowState = FormWindowState.Normal Then
            sw.Write(" location=" & window.Location.X.ToString & ":" & window.Location.Y.ToString)
            sw.Write(" size=" & window.Width.ToString & ":" & window.Height.ToString)
        End If
        sw.Write(" maximize=" & IIf(window.WindowState = FormWindowState.Maximized, "yes", "no"))
        ' Without a tab control only the window lines are written.
        If Main.TabControl(window) IsNot Nothing Then
            With Main.TabControl(window).TabPages
                For tabIDX = 0 To .Count - 1
                    ' Every page is cast to xyPlotTab, so a page of any other type would throw
                    ' here.
                    tab = CType(.Item(tabIDX), xyPlotTab)
                    xygraph = tab.xyGraph
                    ' Ends the open setwindow line, or the last open line of the previous tab,
                    ' before the next addgraph.
                    sw.WriteLine()
                    saveGraphToScript(xygraph, tab.Text, sw, path)

                    'saving of cursors
                    If Options.ckbSaveCursors.Checked And xygraph.CurveList.Count > 0 Then
                        'only save cursors if the graph contains at least one curve
                        'saving of cursors for vertical cursor 1
                        sw.Write(vbCrLf & graphItemIndent & "setcursor1")
                        ' Each cursor's settings are split over three setcursor lines, general
                        ' flags, label content and values, written in that order for cursor 1 and
                        ' then for cursor 2.
                        saveCursorVToScript(tab.Cursor1, sw)

                        'saving of labelproperties of vertical cursor 1
                        sw.Write(vbCrLf & graphItemIndent & "setcursor1")
                        saveCursorVLabelToScript(tab.Cursor1, sw)

                        'saving of values (position etc.) of vertical cursor1
                        sw.Write(vbCrLf & graphItemIndent & "setcursor1")
                        saveCursorVValuesToScript(tab.Cursor1, sw)

                        'saving of cursors for vertical cursor 2
                        sw.Write(vbCrLf & graphItemIndent & "setcursor2")
                        saveCursorVToScript(tab.Cursor2, sw)

                        'saving of labelproperties of vertical cursor2
                        sw.Write(vbCrLf & graphItemIndent & "setcursor2")
                        saveCursorVLabelToScript(tab.Cursor2, sw)

                        'saving of values (position etc.) of vertical cursor 2
                        sw.Write(vbCrLf & graphItemIndent & "setcursor2")
                        saveCursorVValuesToScript(tab.Cursor2, sw)
                    End If
                    'end cursorsupport
                Next
            End With
        End If
    End Sub

    'saving of properties of vertical cursors for Scripting
    Private Sub saveCursorVToScript(ByVal cursor As CursorXY, ByVal sw As System.IO.StreamWriter)
        ' Appends to the setcursor line the caller has just opened; no line break is written here.
        sw.Write(" visible=" & IIf(cursor.visible, "yes", "no"))
        sw.Write(" relative=" & IIf(cursor.relativeStatusBar, "yes", "no"))
        sw.Write(" snaptosamples=" & IIf(cursor.snaptosamples, "yes", "no"))
        sw.Write(" lockcurve=" & IIf(cursor.lockToCurve, "yes", "no"))
        sw.Write(" locksweep=" & IIf(cursor.lockToSweep, "yes", "no"))
        sw.Write(" track=" & IIf(cursor.trackCursors, "yes", "no"))
        sw.Write(" autolabelloc=" & IIf(cursor.autoLabelLocation, "yes", "no"))
        sw.Write(" showlabel=" & IIf(cursor.showlabel, "yes", "no"))
    End Sub

    'saving of labelproperties of vertical cursors for Scripting
    Private Sub saveCursorVLabelToScript(ByVal cursor As CursorXY, ByVal sw As System.IO.StreamWriter)
        ' These label flags decide which quantities the cursor label shows; all are written as
        ' yes/no.
        sw.Write(" showcurve=" & IIf(cursor.showCurveInLabel, "yes", "no"))
        sw.Write(" showsweep=" & IIf(cursor.showSweepInLabel, "yes", "no"))
        sw.Write(" showsample=" & IIf(cursor.showSampleInLabel, "yes", "no"))
        sw.Write(" shownumber=" & IIf(cursor.showNumberInLabel, "yes", "no"))
        sw.Write(" showx=" & IIf(cursor.showXinLabel, "yes", "no"))
        sw.Write(" showy=" & IIf(cursor.showYinLabel, "yes", "no"))
        sw.Write(" showdist=" & IIf(cursor.showDistanceInLabel, "yes", "no"))
        sw.Write(" showdx=" & IIf(cursor.showDXinLabel, "yes", "no"))
        sw.Write(" showdy=" & IIf(cursor.showDYinLabel, "yes", "no"))
        sw.Write(" showdydx=" & IIf(cursor.showDYDXinLabel, "yes", "no"))
        sw.Write(" showslope=" & IIf(cursor.showSlopeInLabel, "yes", "no"))
        sw.Write(" showfreq=" & IIf(cursor.showFrequencyInLabel, "yes", "no"))
    End Sub

    'saving of values (position etc.) of vertical cursors for Scripting
    Private Sub saveCursorVValuesToScript(ByVal cursor As CursorXY, ByVal sw As System.IO.StreamWriter)
        'z.B.: X-Position, Curvenumber, Sweepnumber, Colormode, Width, Labelpos and so on
        sw.Write(" curveidx=" & cursor.curveIDX.ToString)
        sw.Write(" color=" & cursor.colormode.ToString)
        ' Width and height come from the cursor's picture box picboxV rather than from a separate
        ' stored value.
        sw.Write(" width=" & cursor.picboxV.Width.ToString)
        sw.Write(" height=" & cursor.picboxV.Height.ToString)
        sw.Write(" labelloc=" & cursor.labelLocation.ToString)
        sw.Write(" labelfontsize=" & cursor.labelFontSize.ToString)
        sw.Write(" labeldigits=" & cursor.labelDigits.ToString)
        sw.Write(" sweep=" & cursor.sweep.ToString)
        ' x is the only floating-point value here, so it alone needs the invariant culture; the
        ' other values are written with a plain ToString.
        sw.Write(" x=" & cursor.x.ToString(System.Globalization.CultureInfo.InvariantCulture))
    End Sub
End Module

Namespace Global.RustemSoft.Skater
<System.AttributeUsage(System.AttributeTargets.Assembly Or System.AttributeTargets.Class)> _
Public Class Skater_NET_Obfuscator
    Inherits System.Attribute
	Public bnj As String
End Class
End Namespace
