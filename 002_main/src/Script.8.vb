' Applies the settings in a script command to the active XY plot and its window. The prop function
' walks the words that follow the command word and splits each into a lowercased name and a value.
' It dispatches on the name, writing most settings straight onto Main.activeXYplot and a few onto
' the active tab, the active window or an immediate redraw. It returns an empty string on success,
' or an error message for the first bad parameter; settings applied before that parameter stay in
' effect. Only the xrange and yrange settings touch the caller's suspendExec flag, which they set
' to False.
Partial Module Script

    ''' <summary>
    ''' cmd is the whole command line, with the command itself in word column 1 and parameters from
    ''' column 2 on. suspendExec is only ever written to False, so otherwise the caller's value
    ''' passes through unchanged.
    ''' </summary>
    Private Function prop(ByRef cmd As String, ByRef suspendExec As Boolean) As String

        Dim param, value As String
        Dim c As Integer
        ' strXr and strYr receive the two halves of a colon-separated value; the size, xrange and
        ' yrange cases share them.
        Dim strXr, strYr As String
        ' inpXr and steXr hold the parsed x range ends, and fiXr and inpYr the y range ends, each
        ' filled by parseEng.
        Dim inpXr, steXr, fiXr, inpYr As Double
        Dim val As String
        Dim width, height As Integer

        ' c counts the parameters handled so far, so c + 1 is the word column to read next,
        ' skipping the command word in column 1.
        c = 1
        strXr = ""
        strYr = ""
        Do
            ' get next parameter
            param = getWordInColumn(cmd, c + 1)
            ' An empty word means there are no more parameters; apart from an error return, this
            ' is the only way out of the loop.
            If param = "" Then
                Exit Do
            End If
            ' Only the name is lowercased, so parameter names match in any letter case, while most
            ' value comparisons below stay case-sensitive.
            value = getParameterName(param).ToLower
            ' An empty name is reported as a missing value, quoting the whole word as written.
            If value = "" Then
                Return "Missing value after parameter """ + param + """"
            End If
            val = getParameterValue(param)

            ' Each case either applies its setting and moves on to the next word, or returns an
            ' error message at once without reading any later parameters.
            Select Case value

                ' -------------------------------------------------------------
                ' graph type --> type
                ' -------------------------------------------------------------
                Case "type", "ty"
                    ' Only the exact lowercase words analog and digital are accepted.
                    Select Case val
                        Case "analog" : Main.activeXYplot.gType = graphtype.analog
                        ' Choosing digital also turns the legend on and sets its position to 13,
                        ' which overrides a legend or legendpos given earlier on the same line;
                        ' one given later still wins, because parameters apply in order.
                        Case "digital"
                            Main.activeXYplot.gType = graphtype.digital
                            Main.activeXYplot.EnableLegend = True
                            Main.activeXYplot.LegendPosition = 13
                        Case Else : Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End Select

                    ' -------------------------------------------------------------
                    ' graphics file --> gfxfile (gf)
                    ' -------------------------------------------------------------
                Case "gfxfile", "gf"
                    ' GetFullPath resolves a relative name against the current directory, so a
                    ' bare file name becomes an absolute path there.
                    Try
                        Main.activeXYplot.GraphicsFile = System.IO.Path.GetFullPath(val)
                    Catch ex As Exception
                        ' A value that makes GetFullPath throw clears the file setting instead of
                        ' producing an error message.
                        Main.activeXYplot.GraphicsFile = ""
                    End Try

                    ' -------------------------------------------------------------
                    ' title --> title (ti)
                    ' -------------------------------------------------------------
                Case "title", "ti"
                    ' The title goes to the text of the active tab, not onto the plot object.
                    Main.ActiveTab.Text = val

                    ' -------------------------------------------------------------
                    ' window size --> size (si)
                    ' -------------------------------------------------------------
                Case "size", "si"
                    ' The value has the form width:height, for example 800:600.
                    SplitString(val, ":", strXr, strYr)
                    ' Both parts must be numeric and at least 1; CInt rounds, so 0.4 fails while
                    ' 0.6 passes as 1.
                    If Not IsNumeric(strXr) Or Not IsNumeric(strYr) OrElse CInt(strXr) < 1 OrElse CInt(strYr) < 1 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        width = CInt(strXr)
                        height = CInt(strYr)
                        ' Special case - this value needs an update of the control
                        Main.ActiveWindow.Width += width - Main.ActiveXYplotPicturebox.Size.Width
                        Main.ActiveWindow.Height += height - Main.ActiveXYplotPicturebox.Size.Height
                        ' The window is then forced to the normal state.
                        Main.ActiveWindow.WindowState = FormWindowState.Normal
                    End If

                    ' -------------------------------------------------------------
                    ' headline --> headline (hl)
                    ' -------------------------------------------------------------
                Case "headline", "hl"
                    ' The text settings here and below are copied as given, with no check.
                    Main.activeXYplot.Headline = val

                    ' -------------------------------------------------------------
                    ' x axis label --> xlabel (xl)
                    ' -------------------------------------------------------------
                Case "xlabel", "xl"
                    Main.activeXYplot.XLabel = val

                    ' -------------------------------------------------------------
                    ' y axis label --> ylabel (yl)
                    ' -------------------------------------------------------------
                Case "ylabel", "yl"
                    Main.activeXYplot.YLabel = val

                    ' -------------------------------------------------------------
                    ' x axis unit --> xunit (xu)
                    ' -------------------------------------------------------------
                Case "xunit", "xu"
                    Main.activeXYplot.Xunit = val

                    ' -------------------------------------------------------------
                    ' y axis unit --> yunit (yu)
                    ' -------------------------------------------------------------
                Case "yunit", "yu"
                    Main.activeXYplot.Yunit = val

                    ' -------------------------------------------------------------
                    ' vertical ylabel --> verticalylabel (vy)
                    ' -------------------------------------------------------------
                Case "verticalylabel", "vy"
                    ' parseBool gets the plot property as its target, and its result tells whether
                    ' val was accepted; every on/off setting below follows this same pattern.
                    If Not parseBool(Main.activeXYplot.VerticalYLabel, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' label axis ends --> labelaxisends (lae)
                    ' -------------------------------------------------------------
                Case "labelaxisends", "lae"
                    If Not parseBool(Main.activeXYplot.LabelsAtAxisEnds, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' major grid --> majorgrid (ma)
                    ' -------------------------------------------------------------
                Case "majorgrid", "ma"
                    If Not parseBool(Main.activeXYplot.ShowMajorGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' major horizontal grid --> majorhgrid (mah)
                    ' -------------------------------------------------------------
                Case "majorhgrid", "mah"
                    If Not parseBool(Main.activeXYplot.ShowMajorHGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' major vertical grid --> majorvgrid (mav)
                    ' -------------------------------------------------------------
                Case "majorvgrid", "mav"
                    If Not parseBool(Main.activeXYplot.ShowMajorVGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' minor grid --> minorgrid (mi)
                    ' -------------------------------------------------------------
                Case "minorgrid", "mi"
                    If Not parseBool(Main.activeXYplot.ShowMinorGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' minor horizontal grid --> minorhgrid (mih)
                    ' -------------------------------------------------------------
                Case "minorhgrid", "mih"
                    If Not parseBool(Main.activeXYplot.ShowMinorHGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' minor vertical grid --> minorvgrid (miv)
                    ' -------------------------------------------------------------
                Case "minorvgrid", "miv"
                    If Not parseBool(Main.activeXYplot.ShowMinorVGrid, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' major grid line width --> majorgridlinewidth (mjgw)
                    ' -------------------------------------------------------------
                Case "majorgridlinewidth", "mjgw"
                    ' Only the widths 1, 3, 5 and 7 are allowed. OrElse keeps CInt from running on
                    ' non-numeric text, and because CInt rounds, a value such as 2.6 is taken as
                    ' 3.
                    If Not IsNumeric(val) OrElse (CInt(val) <> 1 And CInt(val) <> 3 And CInt(val) <> 5 And CInt(val) <> 7) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.MajorGridLineWidth = CInt(val)
                    End If

                    ' -------------------------------------------------------------
                    ' minor grid line width --> minorgridlinewidth (mngw)
                    ' -------------------------------------------------------------
                Case "minorgridlinewidth", "mngw"
                    ' Same accepted widths as the major grid.
                    If Not IsNumeric(val) OrElse (CInt(val) <> 1 And CInt(val) <> 3 And CInt(val) <> 5 And CInt(val) <> 7) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.MinorGridLineWidth = CInt(val)
                    End If

                    ' -------------------------------------------------------------
                    ' legend --> legend (le)
                    ' -------------------------------------------------------------
                Case "legend", "le"
                    ' Unlike type digital, this leaves LegendPosition untouched.
                    If Not parseBool(Main.activeXYplot.EnableLegend, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' engineering prefix --> engineering (eng)
                    '                        suffix (su)
                    '                        prefix (pf)
                    ' -------------------------------------------------------------
                Case "engineering", "eng", "suffix", "su", "prefix", "pf"
                    ' Six names, long and short, all drive the same EnablePrefix switch.
                    If Not parseBool(Main.activeXYplot.EnablePrefix, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' inverted background --> invback (ib)
                    ' -------------------------------------------------------------
                Case "invback", "ib"
                    If Not parseBool(Main.activeXYplot.InvertBackground, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' frame graph --> framegraph (fg)
                    ' -------------------------------------------------------------
                Case "framegraph", "fg"
                    If Not parseBool(Main.activeXYplot.FrameGraph, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' grid dashed --> dashgrid (dg)
                    ' -------------------------------------------------------------
                Case "dashgrid", "dg"
                    If Not parseBool(Main.activeXYplot.GridDashed, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' Logarithmic X scale
                    ' -------------------------------------------------------------
                Case "logx", "lx"
                    ' The log switches only set flags; the ranges are not checked against them
                    ' here.
                    If Not parseBool(Main.activeXYplot.LogX, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' Logarithmic Y scale
                    ' -------------------------------------------------------------
                Case "logy", "ly"
                    If Not parseBool(Main.activeXYplot.LogY, val) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If

                    ' -------------------------------------------------------------
                    ' legend position --> legendpos (lp)
                    ' -------------------------------------------------------------
                Case "legendpos", "lp"
                    ' Positions are 1-based, and the upper bound follows the number of entries in
                    ' the cmbLegendPosition list on GraphProp; with 9 entries, 9 passes and 10
                    ' fails. TryParse with Nothing only tests the text, and Parse then reads it
                    ' again for each bound.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 1 OrElse _
                       Integer.Parse(val) > GraphProp.cmbLegendPosition.Items.Count Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.LegendPosition = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' legend columns --> legendcol (lc)
                    ' -------------------------------------------------------------
                Case "legendcol", "lc"
                    ' The column count is limited to 1 through 99.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 1 OrElse _
                       Integer.Parse(val) > 99 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.LegendColumns = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' area extension --> areaext (ae)
                    ' -------------------------------------------------------------
                Case "areaext", "ae"
                    ' The accepted values are the indexes of the area extension list.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 0 OrElse _
                       Integer.Parse(val) > GraphProp.cmbAreaExtension.Items.Count - 1 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        ' Unlike legendpos, index 0 is allowed; with 4 list entries, 0 to 3 pass
                        ' and 4 fails, and the index is stored unchanged.
                        Main.activeXYplot.AutogridExtension = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' x range --> xrange (xr)
                    ' -------------------------------------------------------------
                Case "xrange", "xr"
                    ' The value has the form first:second, for example 0:100, and parseEng reads
                    ' each part.
                    SplitString(val, ":", strXr, strYr)
                    ' Or, not OrElse, so both halves are parsed even when the first fails; either
                    ' failure returns the error before the range changes.
                    If Not parseEng(strXr, inpXr) Or Not parseEng(strYr, steXr) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If
                    ' The two numbers go to range in the order they appeared, with no check here
                    ' that the first is below the second.
                    Main.activeXYplot.Xrange = New range(inpXr, steXr)
                    ' Setting a range clears the caller's suspendExec flag.
                    suspendExec = False

                    ' -------------------------------------------------------------
                    ' y range --> yrange (yr)
                    ' -------------------------------------------------------------
                Case "yrange", "yr"
                    ' Splits the value into the two y range ends, as for xrange.
                    SplitString(val, ":", strXr, strYr)
                    SplitString(val, ":", strXr, strYr)
                    If Not parseEng(strXr, fiXr) Or Not parseEng(strYr, inpYr) Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End If
                    ' As with xrange, the left part becomes the first range argument.
                    Main.activeXYplot.Yrange = New range(fiXr, inpYr)
                    suspendExec = False

                    ' -------------------------------------------------------------
                    ' x scale --> xscale (xs)
                    ' -------------------------------------------------------------
                Case "xscale", "xs"
                    ' auto is matched in any letter case here, unlike the autoscale values.
                    If val.ToLower = "auto" Then
                        Main.activeXYplot.AutoXaxisScale = True
                    Else
                        ' parseEng writes the number straight into AxisScaleX, and the auto flag
                        ' is cleared only once parsing succeeds, so a bad value leaves the
                        ' automatic setting as it was.
                        If Not parseEng(val, Main.activeXYplot.AxisScaleX) Then
                            Return "Wrong value """ + val + """ for parameter """ + value + """"
                        End If
                        Main.activeXYplot.AutoXaxisScale = False
                    End If

                    ' -------------------------------------------------------------
                    ' y scale --> yscale (ys)
                    ' -------------------------------------------------------------
                Case "yscale", "ys"
                    If val.ToLower = "auto" Then
                        Main.activeXYplot.AutoYaxisScale = True
                    Else
                        ' Same handling as xscale, applied to the y axis.
                        If Not parseEng(val, Main.activeXYplot.AxisScaleY) Then
                            Return "Wrong value """ + val + """ for parameter """ + value + """"
                        End If
                        Main.activeXYplot.AutoYaxisScale = False
                    End If

                    ' -------------------------------------------------------------
                    ' head font size --> headsize (hds)
                    ' -------------------------------------------------------------
                Case "headsize", "hds"
                    ' Font sizes are whole numbers from 2 to 100; for example, 1 and 101 both
                    ' fail.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 2 OrElse _
                      Integer.Parse(val) > 100 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.HeadFontSize = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' legend font size --> legendsize (les)
                    ' -------------------------------------------------------------
                Case "legendsize", "les"
                    ' Same 2 to 100 range as headsize.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 2 OrElse _
                      Integer.Parse(val) > 100 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.LegendFontSize = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' label font size --> labelsize (las)
                    ' -------------------------------------------------------------
                Case "labelsize", "las"
                    ' Same 2 to 100 range as headsize.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 2 OrElse _
                      Integer.Parse(val) > 100 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.LabelFontSize = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' grid font size --> axissize (axs)
                    ' -------------------------------------------------------------
                Case "axissize", "axs"
                    ' Same 2 to 100 range as headsize.
                    If Not Integer.TryParse(val, Nothing) OrElse Integer.Parse(val) < 2 OrElse _
                      Integer.Parse(val) > 100 Then
                        Return "Wrong value """ + val + """ for parameter """ + value + """"
                    Else
                        Main.activeXYplot.GridFontSize = Integer.Parse(val)
                    End If

                    ' -------------------------------------------------------------
                    ' autoscale --> autoscale (auto)
                    ' -------------------------------------------------------------
                Case "autoscale", "auto"
                    ' Values must be exactly xy, x or y in lowercase. The first two arguments of
                    ' RedrawSynchActiveXY choose the axes, and the other four are the same for all
                    ' three values. The redraw runs right away, so it sees settings given earlier
                    ' on the same line but not later ones.
                    Select Case val
                        Case "xy" : Main.RedrawSynchActiveXY(True, True, True, True, False, True)
                        Case "x" : Main.RedrawSynchActiveXY(True, False, True, True, False, True)
                        Case "y" : Main.RedrawSynchActiveXY(False, True, True, True, False, True)
                        Case Else : Return "Wrong value """ + val + """ for parameter """ + value + """"
                    End Select


                    ' -------------------------------------------------------------
                Case Else
                    ' The message shows the name lowercased, not as it was typed.
                    Return "Unknown parameter """ + value + """"
            End Select
            ' Moves on to the next word column.
            c += 1
        Loop

        ' An empty string tells the caller that every parameter was applied.
        Return ""

    End Function

End Module
