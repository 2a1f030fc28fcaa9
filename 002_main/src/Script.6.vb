' Turns script command lines into settings. Each function reads the words of one line with
' getWordInColumn, checks them, and writes the result into controls on the Options form or into
' the Main form's ColorList. Each returns an empty string on success and a message on the first
' problem it finds. The three option functions share one loop: each word from column 2 onward is
' split by getParameterName and getParameterValue into a name and a value, and the name is
' lowercased and matched against full and short forms. Settings applied before an error are kept,
' because nothing is undone when a later word fails.
Partial Module Script


    ''' <summary>
    ''' Applies cursor options. Check box values go through setCheckBoxOption, and a rejected value
    ''' stops the parse with a message. Combo box values are assigned inside Try blocks with empty
    ''' Catch clauses, so an assignment that throws is ignored and parsing carries on. A name that
    ''' matches no Case is passed over without an error.
    ''' </summary>
    Private Function scriptCursorOptions(u_line As String) As String
        Dim p As String
        Dim pn As Integer
        Dim _val As String
        Dim ref As String = ""
        Dim error_text As String = ""
        ' pn counts parameters and the word read is column pn + 1, because column 1 holds the
        ' command word. The first parameter is therefore column 2.
        pn = 1
        Do
            p = getWordInColumn(u_line, pn + 1)
            ' An empty word ends the parameter list, and the function then returns the empty
            ' string to report success.
            If p = "" Then Exit Do
            _val = getParameterName(p).ToLower

            ' An empty name is reported as a missing value, and the message quotes the whole word
            ' p.
            If _val = "" Then
                Return "Missing value after parameter """ & p & """"
            End If

            Dim v As String = getParameterValue(p)
            Select Case _val
                Case "snaptosamples" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorSnapToSamples, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "showlabel" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorShowLabel, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "showcurve" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorShowCurveTitle, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "showsample" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorShowSample, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "shownumber" : If Not setCheckBoxOption(My.Forms.Options.ckbShowCursorNumber, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "showsweep" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorShowSweep, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "showx"
                Case "showy"
                Case "autolabelloc" : If Not setCheckBoxOption(My.Forms.Options.ckbCursorAutoLabelLoc, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "length" : Try : My.Forms.Options.cmbCursorLength.Text = v : Catch ex As Exception : End Try
                Case "width" : Try : My.Forms.Options.cmbCursorWidth.Text = v : Catch ex As Exception : End Try
                Case "color1", "color" : Try : My.Forms.Options.cmbCursor1Color.Text = v : Catch ex As Exception : End Try
                Case "color2" : Try : My.Forms.Options.cmbCursor2Color.Text = v : Catch ex As Exception : End Try
                ' CInt throws on text that is not numeric, and SelectedIndex throws outside the
                ' item range. The empty Catch ignores both.
                Case "labelloc" : Try : My.Forms.Options.cmbCursorLabelLocation.SelectedIndex = CInt(v) : Catch ex As Exception : End Try
                Case "labelfontsize" : Try : My.Forms.Options.cmbCursorLabelFontSize.Text = v : Catch ex As Exception : End Try
                Case "labeldigits" : Try : My.Forms.Options.cmbCursorLabelDigits.Text = v : Catch ex As Exception : End Try
            End Select
            pn += 1
        Loop

        Return ""
    End Function

    ''' <summary>
    ''' Defines or replaces a named curve color from the words number, name, R, G, B in columns 2 to
    ''' 6. All five words are first checked for presence, then converted with CInt, then
    ''' range-checked, so the message names the first stage that fails in that order. CInt also
    ''' accepts decimal text and rounds it, so "12.6" becomes 13.
    ''' </summary>
    Private Function scriptColorDef(ByVal u_line As String) As String
        Dim blue As Integer
        Dim b_text As String
        Dim reply As String
        Dim green As Integer
        Dim g_text As String
        Dim name As String
        Dim n As Integer

        Dim n_text As String = getWordInColumn(u_line, 2)
        If n_text = "" Then
            Return "Missing color-number in colordef"
        End If

        name = getWordInColumn(u_line, 3)
        If name = "" Then
            Return "Missing name in colordef"
        End If

        Dim red As Integer
        Dim r_text As String = getWordInColumn(u_line, 4)
        If r_text = "" Then
            Return "Missing R value in colordef"
        End If
        g_text = getWordInColumn(u_line, 5)
        If g_text = "" Then
            Return "Missing G value in colordef"
        End If
        b_text = getWordInColumn(u_line, 6)
        If b_text = "" Then
            Return "Missing B value in colordef"
        End If
        Try
            n = CInt(n_text)
        Catch ex As Exception
            reply = "Number not valid in colordef"
            Return reply
        End Try
        Try
            red = CInt(r_text)
        Catch ex As Exception
            reply = "R value not valid in colordef"
            Return reply
        End Try
        Try
            green = CInt(g_text)
        Catch ex As Exception
            reply = "G value not valid in colordef"
            Return reply
        End Try
        Try
            blue = CInt(b_text)
        Catch ex As Exception
            reply = "B value not valid in colordef"
            Return reply
        End Try

        ' Color.FromArgb throws for channels outside 0..255. Checking here first turns that
        ' exception into a script message.
        If (red < 0) Or (red > 255) Then
            Return "R value out of range in colordef"
        End If
        If (green < 0) Or (green > 255) Then
            Return "G value out of range in colordef"
        End If
        If (blue < 0) Or (blue > 255) Then
            Return "B value out of range in colordef"
        End If
        ' Color numbers are one-based, so 0 and negative numbers are refused.
        If n < 1 Then
            Return "Color number <1 in colordef"
        End If
        ' A number past the end always appends a single entry at the end of the list, not at that
        ' position. For example, with 8 colors, n = 12 adds a ninth color, so the entry's position
        ' can differ from the number the script gave.
        If n > My.Forms.Main.ColorList.Count Then
            Dim c As New CurveColor
            c.name = name
            c.color = System.Drawing.Color.FromArgb(red, green, blue)
            My.Forms.Main.ColorList.Add(c)
        Else
            ' n - 1 converts the one-based number to a list index. The name and color of that
            ' existing entry are overwritten.
            My.Forms.Main.ColorList(n - 1).name = name
            My.Forms.Main.ColorList(n - 1).color = System.Drawing.Color.FromArgb(red, green, blue)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Applies curve drawing options. Unlike the cursor version, an unknown name stops the parse
    ''' with an error. Numeric values are checked with Integer.TryParse before any control is set,
    ''' so a rejected value leaves that control untouched. Limits for index-based combos come from
    ''' each combo's current item count.
    ''' </summary>
    Private Function scriptCurveOptions(u_line As String) As String
        Dim p As String
        Dim pn As Integer
        Dim _val As String
        Dim ref As String = ""
        Dim error_text As String = ""
        pn = 1
        Do
            p = getWordInColumn(u_line, pn + 1)
            If p = "" Then Exit Do
            _val = getParameterName(p).ToLower

            If _val = "" Then
                Return "Missing value after parameter """ & p & """"
            End If

            Dim v As String = getParameterValue(p)
            Select Case _val
                Case "linewidth", "lw"
                    ' Line width must be 1..100, while marksize below also allows 0.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 1 OrElse Integer.Parse(v) > 100 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbLineWidth.Text = v
                Case "marksize", "ms"
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 0 OrElse Integer.Parse(v) > 100 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbMarkSize.Text = v
                Case "marktype", "mt"
                    ' Using Items.Count - 1 as the upper limit keeps the index valid. With 6
                    ' items, values 0..5 pass and 6 is refused.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 0 OrElse Integer.Parse(v) > My.Forms.Options.cmbMarkType.Items.Count - 1 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbMarkType.SelectedIndex = CInt(v)
                Case "markfreq", "mf"
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 0 OrElse Integer.Parse(v) > My.Forms.Options.cmbMarkFreq.Items.Count - 1 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbMarkFreq.SelectedIndex = CInt(v)
                Case "marktrans", "mr" : If Not setCheckBoxOption(My.Forms.Options.ckbTransparentMarkers, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "visible", "vi" : If Not setCheckBoxOption(My.Forms.Options.ckbCurveVisible, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "inlegend", "il" : If Not setCheckBoxOption(My.Forms.Options.ckbShowCurveInLegend, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "backtrace", "bt" : If Not setCheckBoxOption(My.Forms.Options.ckbCurveBacktrace, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "forwardtrace", "ft" : If Not setCheckBoxOption(My.Forms.Options.ckbCurveForwardtrace, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "verticaltrace", "vt" : If Not setCheckBoxOption(My.Forms.Options.ckbCurveVerticaltrace, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "connect", "cn"
                    ' connect accepts the indexes of cmbConnect and clip accepts 0..2 as direct indexes.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 0 OrElse Integer.Parse(v) > My.Forms.Options.cmbConnect.Items.Count - 1 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbConnect.SelectedIndex = Integer.Parse(v)
                Case "clip", "cp"
                    ' The upper limit here is the fixed value 2, not the item count, so assigning
                    ' index 2 needs cmbClip to hold at least three items.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 0 OrElse Integer.Parse(v) > 2 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbClip.SelectedIndex = Integer.Parse(v)
                Case "digidisplay", "dd"
                    ' digidisplay is one-based: the accepted range is 1..Items.Count, and the
                    ' value minus one is selected. For example, with three items, 1 selects index
                    ' 0 and 3 selects index 2.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 1 OrElse Integer.Parse(v) > My.Forms.Options.cmbDigitalDisplayType.Items.Count Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbDigitalDisplayType.SelectedIndex = Integer.Parse(v) - 1
                Case "digithresh", "dt"
                    ' The threshold text is copied to the text box as given, with no numeric check
                    ' at this point.
                    My.Forms.Options.txtDigitalThreshold.Text = v
                Case Else : Return "Unknown parameter """ & _val & """"
            End Select
            pn += 1
        Loop

        Return ""
    End Function

    ''' <summary>
    ''' Applies note options with the same loop, unknown-name error and check-before-assign order as
    ''' scriptCurveOptions.
    ''' </summary>
    Private Function scriptNoteOptions(u_line As String) As String
        Dim p As String
        Dim pn As Integer
        Dim _val As String
        Dim ref As String = ""
        Dim error_text As String = ""
        pn = 1
        Do
            p = getWordInColumn(u_line, pn + 1)
            If p = "" Then Exit Do
            _val = getParameterName(p).ToLower

            If _val = "" Then
                Return "Missing value after parameter """ & p & """"
            End If

            Dim v As String = getParameterValue(p)
            Select Case _val
                Case "visible", "vi" : If Not setCheckBoxOption(My.Forms.Options.ckbNoteVisible, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "arrow", "ar" : If Not setCheckBoxOption(My.Forms.Options.ckbNoteShowArrow, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "transparent", "tr" : If Not setCheckBoxOption(My.Forms.Options.ckbNoteTransparent, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "italic", "it" : If Not setCheckBoxOption(My.Forms.Options.ckbNoteItalic, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "useco", "uc" : If Not setCheckBoxOption(My.Forms.Options.ckbNoteUseCoordinates, v) Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                Case "orientation", "or"
                    ' Orientation is one-based like digidisplay, so a value of 2 selects index 1
                    ' and Items.Count is the largest value accepted.
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 1 OrElse Integer.Parse(v) > My.Forms.Options.cmbNoteOrientation.Items.Count Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    My.Forms.Options.cmbNoteOrientation.SelectedIndex = CInt(v) - 1
                Case "fontsize", "fs"
                    If Not Integer.TryParse(v, Nothing) OrElse Integer.Parse(v) < 2 OrElse Integer.Parse(v) > 100 Then Return "Wrong value """ & v & """ for parameter """ & _val & """"
                    ' Parsing and re-formatting normalises the text, so a value such as "+012" is
                    ' stored as "12". The range is 2..100.
                    My.Forms.Options.cmbNoteFontSize.Text = Integer.Parse(v).ToString
                Case Else : Return "Unknown parameter """ & _val & """"
            End Select
            pn += 1
        Loop

        Return ""
    End Function


End Module
