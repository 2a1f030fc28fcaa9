' Applies script commands that set properties of the active window and of one of the active
' graph's two cursors. Both functions read the words of a command line from column 2 onward. Each
' word is split by getParameterName and getParameterValue into a lowercased name and a value,
' matched against a long name or a short alias, and applied at once. The result is an empty string
' on success, or an error message at the first bad parameter. Parameters applied before that error
' stay applied. setcursorprop needs Main.ActiveTab to be set.
Partial Module Script
    Private Function setwindowprop(ByVal line As String) As String
        ' Set Window Properties
        Dim Word As String
        Dim i As Integer
        Dim parval As String
        Dim x, y As String
        x = "" : y = ""
        ' Counting starts at 1 but reads column i + 1, so the first column of the line is never
        ' read as a parameter.
        i = 1
        Do
            Word = getWordInColumn(line, i + 1)
            ' An empty word ends the loop, so a line with no parameters returns "" and changes
            ' nothing.
            If Word = "" Then Exit Do
            parval = getParameterName(Word).ToLower
            ' A word whose parsed name is empty is reported here, quoting the whole word, before
            ' any value is read.
            If parval = "" Then Return "Missing value after parameter """ & Word & """"
            Dim val As String = getParameterValue(Word)
            Select Case parval

                Case "title", "ti"
                    Main.ActiveWindow.Text = val
                Case "maximize", "max"
                    ' Only the name was lowercased, so the value compare is case-sensitive: "yes"
                    ' maximizes but "Yes" falls to the error branch.
                    If val = "yes" Or val = "on" Then
                        Main.ActiveWindow.WindowState = System.Windows.Forms.FormWindowState.Maximized

                    ElseIf val = "no" Or val = "off" Then
                        Main.ActiveWindow.WindowState = System.Windows.Forms.FormWindowState.Normal
                    Else : Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    End If


                Case "location", "loc"
                    SplitString(val, ":", x, y)
                    ' IsNumeric accepts fractions, which CInt then rounds, e.g. "12.6:40" places
                    ' the window at 13, 40.
                    If Not IsNumeric(x) Or Not IsNumeric(y) Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    ' Location allows zero on both axes, while size below requires at least 1.
                    If CInt(x) < 0 Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    If CInt(y) < 0 Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    Main.ActiveWindow.Location = New Point(CInt(x), CInt(y))

                Case "size", "si"
                    SplitString(val, ":", x, y)
                    If Not IsNumeric(x) Or Not IsNumeric(y) Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    If CInt(x) < 1 Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    If CInt(y) < 1 Then Return "Wrong value """ & val & """ for parameter """ & parval & """"
                    Main.ActiveWindow.Width = CInt(x)
                    Main.ActiveWindow.Height = CInt(y)
                    ' Setting a size forces the Normal state. Since parameters apply left to
                    ' right, "size=800:600 max=yes" ends maximized, while "max=yes size=800:600"
                    ' ends as a normal 800x600 window.
                    Main.ActiveWindow.WindowState = Windows.Forms.FormWindowState.Normal
                Case Else
                    Return "Unknown parameter """ & parval & """"
            End Select
            i = i + 1

        Loop
        ' An empty string tells the caller that every parameter was applied.
        Return ""

    End Function

    Private Function setcursorprop(ByVal line As String, ByVal cursornumber As Integer) As String
        ' Set Cursors Properties
        Dim Tab As xyPlotTab = Main.ActiveTab
        ' Checked before any word is parsed, so with no open graph the command fails even if its
        ' parameters are wrong.
        If Tab Is Nothing Then Return "Setcursor used without open graph!"

        Dim C As CursorXY
        ' Any number other than 1, including 0 or 3, selects the second cursor.
        If cursornumber = 1 Then C = Tab.Cursor1 Else C = Tab.Cursor2

        Dim Word As String
        Dim i As Integer

        Dim parname As String
        i = 1
        Do
            Word = getWordInColumn(line, i + 1)
            If Word = "" Then Exit Do

            parname = getParameterName(Word).ToLower
            If parname = "" Then Return "Missing value after parameter """ & Word & """"
            Dim parval As String = getParameterValue(Word)
            Select Case parname
                Case "visible", "vi"
                    With C
                        ' Each on/off flag goes through parseBool. A False result ends the command
                        ' with an error naming the parameter.
                        If Not parseBool(.visible, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    End With
                Case "relative", "rel"
                    If Not parseBool(C.relativeStatusBar, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "snaptosamples", "sns"
                    If Not parseBool(C.snaptosamples, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "lockcurve", "lkc"
                    If Not parseBool(C.lockToCurve, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "locksweep", "lks"
                    If Not parseBool(C.lockToSweep, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showlabel", "shl"
                    If Not parseBool(C.showlabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showcurve", "shc"
                    If Not parseBool(C.showCurveInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showsweep", "shsw"
                    If Not parseBool(C.showSweepInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showsample", "shsa"
                    If Not parseBool(C.showSampleInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "shownumber", "shn"
                    If Not parseBool(C.showNumberInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showx", "shx"
                    If Not parseBool(C.showXinLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showy", "shy"
                    If Not parseBool(C.showYinLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showdist", "shdi"
                    If Not parseBool(C.showDistanceInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showdx", "shdx"
                    If Not parseBool(C.showDXinLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showdy", "shdy"
                    If Not parseBool(C.showDYinLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showdydx", "shdydx"
                    If Not parseBool(C.showDYDXinLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showslope", "shsl"
                    If Not parseBool(C.showSlopeInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "showfreq", "shf"
                    If Not parseBool(C.showFrequencyInLabel, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "autolabelloc", "all"
                    If Not parseBool(C.autoLabelLocation, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                Case "track", "tr"
                    If Not parseBool(C.trackCursors, parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"

                Case "curveidx", "cri"
                    ' -1 is the lowest accepted index. Larger values are clamped to the last
                    ' curve, e.g. 5 with 3 curves gives 2. With no curves, Count - 1 is -1, so the
                    ' stored index becomes -1.
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < -1 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    C.curveIDX = Math.Min(Int32.Parse(parval), Tab.xyGraph.CurveList.Count - 1)

                Case "color", "col"
                    ' The valid range follows the number of entries in CursorProp.cmbColor, so
                    ' adding colors to that list widens what scripts accept.
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 0 OrElse Int32.Parse(parval) > CursorProp.cmbColor.Items.Count - 1 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    C.colormode = Int32.Parse(parval)

                Case "width", "wi"
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 1 OrElse Int32.Parse(parval) > 9 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    ' The vertical line's width and the horizontal line's height are kept equal,
                    ' so one value (1 to 9) sets the thickness of both cursor lines.
                    C.picboxV.Width = Int32.Parse(parval)
                    C.picboxH.Height = C.picboxV.Width


                Case "height", "hi"
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 1 OrElse Int32.Parse(parval) > 99999 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    ' Likewise, the vertical line's height and the horizontal line's width share
                    ' one length, from 1 to 99999.
                    C.picboxV.Height = Int32.Parse(parval)
                    C.picboxH.Width = C.picboxV.Height

                Case "labelloc", "lal"
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 0 OrElse Int32.Parse(parval) > 3 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    ' Only four label positions, 0 to 3, pass the check.
                    C.labelLocation = Int32.Parse(parval)

                Case "labelfontsize", "lsi"
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 2 OrElse Int32.Parse(parval) > 100 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    C.labelFontSize = Int32.Parse(parval)

                Case "labeldigits", "ldi"
                    If Not Integer.TryParse(parval, 0) OrElse Int32.Parse(parval) < 1 OrElse Int32.Parse(parval) > 12 Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    C.labelDigits = Int32.Parse(parval)

                Case "sweep", "swp"
                    ' Any integer passes here. Unlike curveidx, no range check is made against the
                    ' graph's data.
                    If Not Integer.TryParse(parval, 0) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    C.sweep = Int32.Parse(parval)

                Case "xco", "x"
                    If Not IsNumeric(parval) Then Return "Wrong value """ & parval & """ for parameter """ & parname & """"
                    ' The move runs when this word is reached, so a sweep or curveidx set earlier
                    ' on the same line is already stored when the cursor is moved.
                    C.MoveToXvalueInSweep(Double.Parse(parval, IO.parseformat))

                Case Else
                    ' An unrecognized name stops the loop. Parameters before it have already
                    ' changed the cursor, and those after it are not read.
                    Return "Unknown parameter """ & parname & """"
            End Select
            i = i + 1
        Loop
        Return ""


    End Function


End Module
